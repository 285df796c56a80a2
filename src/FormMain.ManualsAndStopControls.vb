' Handlers on the main form that build the organ definition text, write it to disk and keep the
' manual, coupler and rank settings in step with the controls. write_tremulant appends one
' tremulant block to the text in FormODF.RTB, and Save_the_ODF writes that same text to a file,
' keeping one backup of the previous file. The manual checkboxes set manual(...).is_Actived and
' then enable each coupler checkbox only while every manual it joins is active, so a coupler
' shared by two manuals is recomputed by each of their handlers. The rank controls write into
' stopRank(activeManual, activeRank) or Rank(activeRank), so they act on whichever manual and rank
' are active when the control changes.
Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends one tremulant element for manual idxm to the end of FormODF.RTB.Text. It takes the
    ''' code and frequency from manual(idxm) and the panel style and position from tremulant(idxm).
    ''' </summary>
    Private Sub write_tremulant(ByVal idxm As Integer)
        With tremulant(idxm)
            ' If either forced coordinate is above zero, both replace the stored position. For
            ' example, forcedX = 0 and forcedY = 40 gives x = 0 and y = 40, not the old x. The
            ' copy happens before any output, so the position lines below use it.
            If .forcedX > 0 Or .forcedY > 0 Then
                .x = .forcedX
                .y = .forcedY
            End If
        End With

        With manual(idxm)

            ' Each block starts with a "--" line on its own, joined with LF only.
            FormODF.RTB.Text &= vbLf & "--"
            FormODF.RTB.Text &= vbLf & "<tremulant>"
            FormODF.RTB.Text &= vbLf & "<TremulantCode>" & .tremID & "</TremulantCode>"
            ' The name is built from the index. For example, idxm = 3 gives "Tremulant 3".
            FormODF.RTB.Text &= vbLf & "<Name>Tremulant " & idxm & "</Name>"
            FormODF.RTB.Text &= vbLf & "<DisplayName>TREMULANT</DisplayName>"
            FormODF.RTB.Text &= vbLf & "<DefaultToEngaged>N</DefaultToEngaged>"
            FormODF.RTB.Text &= vbLf & "<SwitchIsLatching>Y</SwitchIsLatching>"
            FormODF.RTB.Text &= vbLf & "<StoreInDivisionalCombinations>Y</StoreInDivisionalCombinations>"
            FormODF.RTB.Text &= vbLf & "<StoreInGeneralCombinations>Y</StoreInGeneralCombinations>"
            FormODF.RTB.Text &= vbLf & "<AccessibleForMIDIInputAndOutput>Y</AccessibleForMIDIInputAndOutput>"
            FormODF.RTB.Text &= vbLf & "<TremulantCodeFromWhichToCopyState></TremulantCodeFromWhichToCopyState>"
            FormODF.RTB.Text &= vbLf & "<FrequencyHz>" & .tremulantFreq & "</FrequencyHz>"
            FormODF.RTB.Text &= vbLf & "<MaxFrequencyRandomisationPct>15</MaxFrequencyRandomisationPct>"
            FormODF.RTB.Text &= vbLf & "<MaxDepthRandomisationPct>15</MaxDepthRandomisationPct>"
            FormODF.RTB.Text &= vbLf & "<PercussiveEngagingSoundEffect_RankID></PercussiveEngagingSoundEffect_RankID>"
            FormODF.RTB.Text &= vbLf & "<PercussiveEngagingSoundEffect_MIDINoteNumber>0</PercussiveEngagingSoundEffect_MIDINoteNumber>"
            FormODF.RTB.Text &= vbLf & "<PercussiveDisengagingSoundEffect_RankID></PercussiveDisengagingSoundEffect_RankID>"
            FormODF.RTB.Text &= vbLf & "<PercussiveDisengagingSoundEffect_MIDINoteNumber>0</PercussiveDisengagingSoundEffect_MIDINoteNumber>"
            FormODF.RTB.Text &= vbLf & "<SustainingSoundEffect_RankID></SustainingSoundEffect_RankID>"
            FormODF.RTB.Text &= vbLf & "<SustainingSoundEffect_MIDINoteNumber>0</SustainingSoundEffect_MIDINoteNumber>"
            FormODF.RTB.Text &= vbLf & "<CustomDisplay1_DisplayPageID>1</CustomDisplay1_DisplayPageID>"
            FormODF.RTB.Text &= vbLf & "<CustomDisplay1_Text>TREMULANT</CustomDisplay1_Text>"
            ' Only the first custom display gets real values. The second display's fields are
            ' written empty or as 0.
            FormODF.RTB.Text &= vbLf & "<CustomDisplay1_ControlStyleID>" & tremulant(idxm).controlStyleID & "</CustomDisplay1_ControlStyleID>"
            FormODF.RTB.Text &= vbLf & "<CustomDisplay1_PosPixels_X>" & tremulant(idxm).x & "</CustomDisplay1_PosPixels_X>"
            FormODF.RTB.Text &= vbLf & "<CustomDisplay1_PosPixels_Y>" & tremulant(idxm).y & "</CustomDisplay1_PosPixels_Y>"
            FormODF.RTB.Text &= vbLf & "<CustomDisplay2_DisplayPageID></CustomDisplay2_DisplayPageID>"
            FormODF.RTB.Text &= vbLf & "<CustomDisplay2_Text></CustomDisplay2_Text>"
            FormODF.RTB.Text &= vbLf & "<CustomDisplay2_ControlStyleID></CustomDisplay2_ControlStyleID>"
            FormODF.RTB.Text &= vbLf & "<CustomDisplay2_PosPixels_X>0</CustomDisplay2_PosPixels_X>"
            FormODF.RTB.Text &= vbLf & "<CustomDisplay2_PosPixels_Y>0</CustomDisplay2_PosPixels_Y>"
            FormODF.RTB.Text &= vbLf & "</tremulant>"

        End With

    End Sub

    Private Sub Button_Save_ODF_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Save_ODF.Click
        ' Save_the_ODF is Public, so other code can run the same save without the button.
        Call Save_the_ODF()
    End Sub

    Public Sub Save_the_ODF()
        ' Stays empty unless an earlier file is moved to its backup name below.
        Dim message_arch As String = ""
        ' PlainText makes RTB.SaveFile write the raw text rather than RTF markup.
        filetype = RichTextBoxStreamType.PlainText
        ' Surrounding spaces are trimmed from the organ name. For example, " Organ " with uniqueID
        ' 42 gives "Organ-(42).CustomOrgan_Hauptwerk_xml", so a different uniqueID always produces
        ' a different file.
        ODF_Name = Trim(TextBoxOrganName.Text) & "-(" & uniqueID.ToString & ").CustomOrgan_Hauptwerk_xml"

        ' An existing ODF_Path is reused silently. Only a missing folder brings up the folder
        ' browser, and cancelling it saves nothing.
        If My.Computer.FileSystem.DirectoryExists(ODF_Path) = True Then
            ' action
        Else
            If FolderBrowserDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
            ODF_Path = FolderBrowserDialog1.SelectedPath
        End If

        Dim ODF_Full_Name As String
        ' A "/" is added only when the folder does not already end with one. For example,
        ' "C:\Organs" becomes "C:\Organs/Organ-(42)...", and a folder ending in "\" also gets "/"
        ' appended.
        If Microsoft.VisualBasic.Right(ODF_Path, 1) <> "/" Then
            ODF_Full_Name = ODF_Path & "/" & ODF_Name
        Else
            ODF_Full_Name = ODF_Path & ODF_Name
        End If


        ' Only one backup is kept. The old "_back" file is deleted first because RenameFile throws
        ' when the target name already exists. An empty editor leaves both files as they are.
        If My.Computer.FileSystem.FileExists(ODF_Full_Name) And FormODF.RTB.Text <> "" Then
            If My.Computer.FileSystem.FileExists(ODF_Full_Name & "_back") = True Then
                My.Computer.FileSystem.DeleteFile(ODF_Full_Name & "_back")
            End If
            ' RenameFile takes a bare new name, not a path, so the backup stays in the same folder
            ' as the original.
            My.Computer.FileSystem.RenameFile(ODF_Full_Name, ODF_Name & "_back")
            ' The language flags are tested in sequence. If more than one is set, the last true
            ' one (English) decides the text.
            If French Then message_arch = "Votre ODF précedent : " & ODF_Name & " a été renommé : " & ODF_Full_Name & "_back" & vbCrLf
            If Italian Then message_arch = "il vostro ODF precedente : " & ODF_Name & " è stato rinominato : " & ODF_Full_Name & "_back" & vbCrLf
            If English Then message_arch = "Previous ODF : " & ODF_Name & " has been renamed : " & ODF_Full_Name & "_back" & vbCrLf

        End If

        ' An empty box shows both messages, and nothing is saved.
        If FormODF.RTB.Text = "" Then MsgBox("no ODF")
        If FormODF.RTB.Text = Nothing Then MsgBox("ODF empty") : Exit Sub
        Try
            ' Orange marks a save in progress, red a failed first write, and ForestGreen a
            ' finished save.
            Button_Save_ODF.BackColor = Color.Orange
            ' This first write is the only one inside Try. Any exception from it shows the failure
            ' message and leaves before the size check, so the loop below runs only after one
            ' write has succeeded.
            FormODF.RTB.SaveFile(ODF_Full_Name, filetype)
        Catch myError As Exception
            Button_Save_ODF.BackColor = Color.Red

            If French Then MsgBox("Votre ODF n'a pas été sauvegardé !!!")
            If Italian Then MsgBox("il vostro ODF non è stato salvato!!!")
            If English Then MsgBox("Your ODF has not been saved !!!")
            Exit Sub
        End Try

        ' lenODF is taken once, before the loop. The file is saved again and measured until its
        ' size in bytes reaches that character count. A 1000-character text stops the loop once
        ' the file holds at least 1000 bytes. Carriage returns are not counted: on Mono, SaveFile
        ' writes each line break as LF alone, so a count with them is never reached.
        Dim lenODF = Len(FormODF.RTB.Text.Replace(vbCr, ""))
        Dim infos As System.IO.FileInfo
        Dim lenFile = 0
        Do Until lenFile >= lenODF
            FormODF.RTB.SaveFile(ODF_Full_Name, filetype)
            infos = My.Computer.FileSystem.GetFileInfo(ODF_Full_Name)

            ' FileInfo.Length is a Long in bytes. It is narrowed to Integer to compare with
            ' lenODF.
            lenFile = CInt(infos.Length)
            ' The maximum is reset on every pass from the full text length, carriage returns
            ' included. The bar then advances one step per save attempt.
            ProgressBar.Maximum = Len(FormODF.RTB.Text)
            ProgressBar.Value += 1
            ' Lets the form process pending messages between attempts, so the button colour and
            ' progress bar repaint while the loop runs.
            System.Windows.Forms.Application.DoEvents()
        Loop
        Button_Save_ODF.BackColor = Color.ForestGreen
        ' The size reported is the byte count from the last pass of the loop, and the line count
        ' comes from RTB.Lines.
        If French Then MsgBox("Votre ODF a été sauvegardé comme : " & vbCrLf & ODF_Full_Name & vbCrLf & "Taille du fichier ODF = " & lenFile.ToString & vbCrLf & FormODF.RTB.Lines.Count & " lignes de code XML.")
        If Italian Then MsgBox("il vostro ODF è stato salvato come : " & vbCrLf & ODF_Full_Name & vbCrLf & "Dimensione del file ODF = " & lenFile.ToString & vbCrLf & FormODF.RTB.Lines.Count & " lignes de code XML.")
        If English Then MsgBox("Your ODF has been saved as : " & vbCrLf & ODF_Full_Name & vbCrLf & "ODF length = " & lenFile.ToString & vbCrLf & FormODF.RTB.Lines.Count & " lines of XML code.")

    End Sub

    ''' <summary>
    ''' CheckedChanged fires both for the radio being checked and for the one losing its check. Only
    ''' the checked one changes activeManual, but both calls repaint and reset activeRank.
    ''' </summary>
    Private Sub RadioButtonGreat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonGreat.CheckedChanged
        If RadioButtonGreat.Checked Then activeManual = Manuals.ii_Great
        ' The paint handler is called directly with no sender or event arguments, not through
        ' Invalidate.
        PanelRank_Paint(Nothing, Nothing)
        ' activeRank is set after the repaint call, so that call still sees the previous
        ' activeRank.
        activeRank = nbr_Of_Ranks
    End Sub

    Private Sub RadioButtonswell_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonSwell.CheckedChanged
        If RadioButtonSwell.Checked Then activeManual = Manuals.iii_Swell
        PanelRank_Paint(Nothing, Nothing)

        activeRank = nbr_Of_Ranks
    End Sub

    Private Sub RadioButtonpositive_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonPositive.CheckedChanged
        If RadioButtonPositive.Checked Then activeManual = Manuals.iv_Positive
        PanelRank_Paint(Nothing, Nothing)

        activeRank = nbr_Of_Ranks
    End Sub

    Private Sub RadioButtonChoir_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonChoir.CheckedChanged
        If RadioButtonChoir.Checked Then activeManual = Manuals.v_Choir
        PanelRank_Paint(Nothing, Nothing)

        activeRank = nbr_Of_Ranks
    End Sub

    Private Sub RadioButtonPedal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonPedal.CheckedChanged
        If RadioButtonPedal.Checked Then activeManual = Manuals.i_Pedal
        PanelRank_Paint(Nothing, Nothing)
        activeRank = nbr_Of_Ranks
    End Sub

    ''' <summary>
    ''' Sets Swell's active flag, its colours and whether its radio button can be chosen. It then
    ''' recomputes every coupler that involves Swell.
    ''' </summary>
    Private Sub CheckBox_Add_Swell_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Add_Swell.CheckedChanged

        If CheckBox_Add_Swell.Checked = True Then
            manual(Swell).is_Actived = True
            CheckBox_Add_Swell.BackColor = Color.DarkGreen
            RadioButtonSwell.Enabled = True
        Else
            manual(Swell).is_Actived = False
            CheckBox_Add_Swell.BackColor = Color.LightGreen
            RadioButtonSwell.Enabled = False
        End If

        ' The Swell key-count box takes the same colour as the checkbox, dark when Swell is on and
        ' light when it is off.
        TextBoxKeySwell.BackColor = CheckBox_Add_Swell.BackColor

        ' Couplers 10 to 12 depend on Swell alone. The rest below also need a second manual.
        CheckBoxCoupler10.Enabled = manual(Swell).is_Actived
        CheckBoxCoupler11.Enabled = manual(Swell).is_Actived
        CheckBoxCoupler12.Enabled = manual(Swell).is_Actived
        ' Each pair rule is repeated in the other manual's handler. With Swell on and Pedal off,
        ' coupler 13 is disabled here; checking Pedal later re-enables it from the Pedal handler.
        ' Only Enabled is changed, so a disabled coupler keeps its Checked state.
        CheckBoxCoupler13.Enabled = manual(Swell).is_Actived And manual(Pedal).is_Actived
        CheckBoxCoupler14.Enabled = manual(Swell).is_Actived And manual(Pedal).is_Actived
        CheckBoxCoupler15.Enabled = manual(Swell).is_Actived And manual(Pedal).is_Actived
        CheckBoxCoupler16.Enabled = manual(Swell).is_Actived And manual(Great).is_Actived
        CheckBoxCoupler17.Enabled = manual(Swell).is_Actived And manual(Great).is_Actived
        CheckBoxCoupler18.Enabled = manual(Swell).is_Actived And manual(Great).is_Actived
        CheckBoxCoupler26.Enabled = manual(Swell).is_Actived And manual(Positive).is_Actived
        CheckBoxCoupler30.Enabled = manual(Swell).is_Actived And manual(choir).is_Actived
        CheckBoxCoupler31.Enabled = manual(Swell).is_Actived And manual(Positive).is_Actived
        CheckBoxCoupler32.Enabled = manual(Swell).is_Actived And manual(Positive).is_Actived
        CheckBoxCoupler33.Enabled = manual(Swell).is_Actived And manual(Positive).is_Actived
        CheckBoxCoupler35.Enabled = manual(Swell).is_Actived And manual(Great).is_Actived
        CheckBoxCoupler37.Enabled = manual(Swell).is_Actived And manual(choir).is_Actived
        CheckBoxCoupler38.Enabled = manual(Swell).is_Actived And manual(Pedal).is_Actived
        CheckBoxCoupler40.Enabled = manual(Swell).is_Actived And manual(Pedal).is_Actived
        CheckBoxCoupler42.Enabled = manual(Swell).is_Actived And manual(Great).is_Actived
        CheckBoxCoupler43.Enabled = manual(Swell).is_Actived And manual(Great).is_Actived
        CheckBoxCoupler44.Enabled = manual(Swell).is_Actived And manual(Positive).is_Actived



    End Sub

    ''' <summary>
    ''' Same pattern as the Swell handler, for Positive, with the dark blue and light steel blue
    ''' colours.
    ''' </summary>
    Private Sub CheckBox_Add_Positive_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Add_Positive.CheckedChanged

        If CheckBox_Add_Positive.Checked = True Then
            manual(Positive).is_Actived = True
            CheckBox_Add_Positive.BackColor = Color.DarkBlue
            RadioButtonPositive.Enabled = True
        Else
            manual(Positive).is_Actived = False
            CheckBox_Add_Positive.BackColor = Color.LightSteelBlue
            RadioButtonPositive.Enabled = False
        End If

        TextBoxKeyPosit.BackColor = CheckBox_Add_Positive.BackColor

        CheckBoxCoupler19.Enabled = manual(Positive).is_Actived And manual(Great).is_Actived
        CheckBoxCoupler20.Enabled = manual(Positive).is_Actived And manual(Great).is_Actived
        CheckBoxCoupler21.Enabled = manual(Positive).is_Actived And manual(Great).is_Actived
        CheckBoxCoupler25.Enabled = manual(Positive).is_Actived And manual(Pedal).is_Actived
        CheckBoxCoupler26.Enabled = manual(Positive).is_Actived And manual(Swell).is_Actived
        ' Coupler 27 is the only one here that depends on Positive alone.
        CheckBoxCoupler27.Enabled = manual(Positive).is_Actived
        CheckBoxCoupler28.Enabled = manual(Positive).is_Actived And manual(choir).is_Actived
        CheckBoxCoupler31.Enabled = manual(Positive).is_Actived And manual(Swell).is_Actived
        CheckBoxCoupler32.Enabled = manual(Positive).is_Actived And manual(Swell).is_Actived
        CheckBoxCoupler33.Enabled = manual(Positive).is_Actived And manual(Swell).is_Actived
        CheckBoxCoupler41.Enabled = manual(Positive).is_Actived And manual(Pedal).is_Actived
        CheckBoxCoupler44.Enabled = manual(Positive).is_Actived And manual(Swell).is_Actived


    End Sub

    ''' <summary>
    ''' Same pattern as the Swell handler, for Choir, with the dark magenta and plum colours.
    ''' </summary>
    Private Sub CheckBox_Add_Choir_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Add_Choir.CheckedChanged

        If CheckBox_Add_Choir.Checked = True Then
            manual(choir).is_Actived = True
            CheckBox_Add_Choir.BackColor = Color.DarkMagenta
            RadioButtonChoir.Enabled = True
        Else
            manual(choir).is_Actived = False
            CheckBox_Add_Choir.BackColor = Color.Plum
            RadioButtonChoir.Enabled = False
        End If

        TextBoxKeyChoir.BackColor = CheckBox_Add_Choir.BackColor

        CheckBoxCoupler22.Enabled = manual(choir).is_Actived And manual(Great).is_Actived
        CheckBoxCoupler23.Enabled = manual(choir).is_Actived And manual(Great).is_Actived
        CheckBoxCoupler24.Enabled = manual(choir).is_Actived And manual(Great).is_Actived
        CheckBoxCoupler28.Enabled = manual(choir).is_Actived And manual(Positive).is_Actived
        CheckBoxCoupler29.Enabled = manual(choir).is_Actived And manual(Pedal).is_Actived
        CheckBoxCoupler30.Enabled = manual(choir).is_Actived And manual(Swell).is_Actived
        CheckBoxCoupler37.Enabled = manual(choir).is_Actived And manual(Swell).is_Actived

        ' Of the five manual handlers shown, only this one also calls the coupler panel's paint
        ' handler directly.
        PanelCouplers_Paint(Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' Great and Pedal copy Checked straight into the flag. Unlike the other three, they change no
    ''' colours and no radio button.
    ''' </summary>
    Private Sub CheckBox_Add_Great_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Add_Great.CheckedChanged

        manual(Great).is_Actived = CheckBox_Add_Great.Checked

        ' Couplers 04 to 06 depend on Great alone.
        CheckBoxCoupler04.Enabled = manual(Great).is_Actived
        CheckBoxCoupler05.Enabled = manual(Great).is_Actived
        CheckBoxCoupler06.Enabled = manual(Great).is_Actived
        CheckBoxCoupler07.Enabled = manual(Great).is_Actived And manual(Pedal).is_Actived
        CheckBoxCoupler08.Enabled = manual(Great).is_Actived And manual(Pedal).is_Actived
        CheckBoxCoupler09.Enabled = manual(Great).is_Actived And manual(Pedal).is_Actived
        CheckBoxCoupler16.Enabled = manual(Great).is_Actived And manual(Swell).is_Actived
        CheckBoxCoupler17.Enabled = manual(Great).is_Actived And manual(Swell).is_Actived
        CheckBoxCoupler18.Enabled = manual(Great).is_Actived And manual(Swell).is_Actived
        CheckBoxCoupler19.Enabled = manual(Great).is_Actived And manual(Positive).is_Actived
        CheckBoxCoupler20.Enabled = manual(Great).is_Actived And manual(Positive).is_Actived
        CheckBoxCoupler21.Enabled = manual(Great).is_Actived And manual(Positive).is_Actived
        CheckBoxCoupler22.Enabled = manual(Great).is_Actived And manual(choir).is_Actived
        CheckBoxCoupler23.Enabled = manual(Great).is_Actived And manual(choir).is_Actived
        CheckBoxCoupler24.Enabled = manual(Great).is_Actived And manual(choir).is_Actived
        CheckBoxCoupler35.Enabled = manual(Great).is_Actived And manual(Swell).is_Actived
        CheckBoxCoupler36.Enabled = manual(Great).is_Actived And manual(Pedal).is_Actived
        CheckBoxCoupler39.Enabled = manual(Great).is_Actived And manual(Pedal).is_Actived
        CheckBoxCoupler42.Enabled = manual(Great).is_Actived And manual(Swell).is_Actived
        CheckBoxCoupler43.Enabled = manual(Great).is_Actived And manual(Swell).is_Actived

    End Sub

    Private Sub CheckBox_Add_Pedal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Add_Pedal.CheckedChanged

        manual(Pedal).is_Actived = CheckBox_Add_Pedal.Checked

        ' Couplers 01 to 03, and 34 below, depend on Pedal alone.
        CheckBoxCoupler01.Enabled = manual(Pedal).is_Actived
        CheckBoxCoupler02.Enabled = manual(Pedal).is_Actived
        CheckBoxCoupler03.Enabled = manual(Pedal).is_Actived
        CheckBoxCoupler07.Enabled = manual(Pedal).is_Actived And manual(Great).is_Actived
        CheckBoxCoupler08.Enabled = manual(Pedal).is_Actived And manual(Great).is_Actived
        CheckBoxCoupler09.Enabled = manual(Pedal).is_Actived And manual(Great).is_Actived
        CheckBoxCoupler13.Enabled = manual(Pedal).is_Actived And manual(Swell).is_Actived
        CheckBoxCoupler14.Enabled = manual(Pedal).is_Actived And manual(Swell).is_Actived
        CheckBoxCoupler15.Enabled = manual(Pedal).is_Actived And manual(Swell).is_Actived
        CheckBoxCoupler25.Enabled = manual(Pedal).is_Actived And manual(Positive).is_Actived
        CheckBoxCoupler29.Enabled = manual(Pedal).is_Actived And manual(choir).is_Actived
        CheckBoxCoupler34.Enabled = manual(Pedal).is_Actived
        CheckBoxCoupler36.Enabled = manual(Pedal).is_Actived And manual(Great).is_Actived
        CheckBoxCoupler38.Enabled = manual(Pedal).is_Actived And manual(Swell).is_Actived
        CheckBoxCoupler39.Enabled = manual(Pedal).is_Actived And manual(Great).is_Actived
        CheckBoxCoupler40.Enabled = manual(Pedal).is_Actived And manual(Swell).is_Actived
        CheckBoxCoupler41.Enabled = manual(Pedal).is_Actived And manual(Positive).is_Actived

    End Sub

    ''' <summary>
    ''' The value goes into the stop of the current activeManual and activeRank. Changing the active
    ''' rank afterwards does not carry the value over.
    ''' </summary>
    Private Sub TrackBarVolume36_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBarVolume36.Scroll

        ' The caption is rewritten on every scroll event, and the value label shows the raw
        ' trackbar value followed by " dB".
        Labelvolume36.Text = "Bass"
        stopRank(activeManual, activeRank).volume36 = TrackBarVolume36.Value
        LabelBassVolume.Text = TrackBarVolume36.Value.ToString & " dB"

    End Sub

    Private Sub TrackBarVolume96_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBarVolume96.Scroll

        ' Treble counterpart of the Bass handler above, stored in volume96.
        LabelVolume96.Text = "Treeble"
        stopRank(activeManual, activeRank).volume96 = TrackBarVolume96.Value
        LabelTreebleVolume.Text = TrackBarVolume96.Value.ToString & " dB"
    End Sub

    Private Sub TrackBarReverb_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBarReverb.Scroll

        ' The reverb label shows the trackbar value with "(ms)", and the same value is stored as
        ' reverbTail.
        LabelReverb.Text = TrackBarReverb.Value & " (ms)"
        stopRank(activeManual, activeRank).reverbTail = TrackBarReverb.Value

    End Sub

    Private Sub TextBoxPitch36_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxPitch36.TextChanged

        ' Val reads only the leading numeric part, so "abc" counts as 0 and "12000x" as 12000.
        ' Writing the clamped value back to Text fires TextChanged again, and that nested call
        ' stores the limit before this one continues.
        If Val(TextBoxPitch36.Text) > 9000 Then TextBoxPitch36.Text = 9000
        If Val(TextBoxPitch36.Text) < -9000 Then TextBoxPitch36.Text = -9000
        ' CInt rounds half to even on the parsed Double. For example, "10.5" stores 10, "11.5"
        ' stores 12 and "10.6" stores 11.
        stopRank(activeManual, activeRank).pitch36 = CInt(Val(TextBoxPitch36.Text))

    End Sub

    Private Sub TextBoxPitch96_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxPitch96.TextChanged

        ' Same clamp to the range -9000 to 9000 as for pitch36, applied to the treble pitch.
        If Val(TextBoxPitch96.Text) > 9000 Then TextBoxPitch96.Text = 9000
        If Val(TextBoxPitch96.Text) < -9000 Then TextBoxPitch96.Text = -9000
        stopRank(activeManual, activeRank).pitch96 = CInt(Val(TextBoxPitch96.Text))

    End Sub

    Private Sub TrackBarTuningError_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBarTuningError.Scroll

        ' "/" is floating division, so a trackbar value of 7 gives a quotient of 1.4 before it is
        ' assigned to maxTuningError.
        maxTuningError = TrackBarTuningError.Value / 5
        LabelTuningError.Text = maxTuningError.ToString

    End Sub

    ''' <summary>
    ''' The key count is applied only when the box loses focus, so typing does not change
    ''' numberOfKeys until focus moves.
    ''' </summary>
    Private Sub TextBoxKeyGreat_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxKeyGreat.LostFocus
        Dim nKeys As Integer

        ' Empty or non-numeric text gives Val 0, which the lower bound turns into 12. A value of
        ' 75 becomes 61. Both the box and manual(Great) receive the clamped number.
        nKeys = CInt(Val(TextBoxKeyGreat.Text))
        If nKeys > 61 Then
            TextBoxKeyGreat.Text = "61"
            nKeys = 61
        End If
        If nKeys < 12 Then
            TextBoxKeyGreat.Text = "12"
            nKeys = 12
        End If
        manual(Great).numberOfKeys = nKeys
    End Sub

    ''' <summary>
    ''' Same 12 to 61 clamp as for Great, stored in manual(Positive).
    ''' </summary>
    Private Sub TextBoxKeyPosit_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxKeyPosit.LostFocus
        Dim nKeys As Integer

        nKeys = CInt(Val(TextBoxKeyPosit.Text))
        If nKeys > 61 Then
            TextBoxKeyPosit.Text = "61"
            nKeys = 61
        End If
        If nKeys < 12 Then
            TextBoxKeyPosit.Text = "12"
            nKeys = 12
        End If
        manual(Positive).numberOfKeys = nKeys

    End Sub

    ''' <summary>
    ''' Same 12 to 61 clamp, stored in manual(Swell).
    ''' </summary>
    Private Sub TextBoxKeySwell_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxKeySwell.LostFocus
        Dim nKeys As Integer

        nKeys = CInt(Val(TextBoxKeySwell.Text))
        If nKeys > 61 Then
            TextBoxKeySwell.Text = "61"
            nKeys = 61
        End If
        If nKeys < 12 Then
            TextBoxKeySwell.Text = "12"
            nKeys = 12
        End If
        manual(Swell).numberOfKeys = nKeys


    End Sub

    ''' <summary>
    ''' Same 12 to 61 clamp, stored in manual(choir).
    ''' </summary>
    Private Sub TextBoxKeyChoir_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxKeyChoir.LostFocus
        Dim nKeys As Integer

        nKeys = CInt(Val(TextBoxKeyChoir.Text))
        If nKeys > 61 Then
            TextBoxKeyChoir.Text = "61"
            nKeys = 61
        End If
        If nKeys < 12 Then
            TextBoxKeyChoir.Text = "12"
            nKeys = 12
        End If
        manual(choir).numberOfKeys = nKeys

    End Sub

    Private Sub TextBoxKeyPedal_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxKeyPedal.LostFocus
        Dim nKeys As Integer

        nKeys = CInt(Val(TextBoxKeyPedal.Text))

        ' The pedal range is narrower, 12 to 32. For example, 40 becomes 32 and 5 becomes 12.
        If nKeys > 32 Then
            TextBoxKeyPedal.Text = "32"
            nKeys = 32
        End If
        If nKeys < 12 Then
            TextBoxKeyPedal.Text = "12"
            nKeys = 12
        End If
        manual(Pedal).numberOfKeys = nKeys

    End Sub

    Private Sub Button_Show_Edit_ODF(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Edit_ODF.Click

        ' ODF_Buffer is copied in only when the editor is empty, so text already in the editor is
        ' kept and shown as it is.
        If FormODF.RTB.Text = "" And ODF_Buffer <> "" Then FormODF.RTB.Text = ODF_Buffer

        FormODF.Show()

    End Sub

    Private Sub TextBoxSampleFolder_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxSampleSet.TextChanged

        ' The sample set is stored on every keystroke in Rank(activeRank), indexed by rank alone
        ' and not by activeManual as stopRank is.
        Rank(activeRank).sampleSet = TextBoxSampleSet.Text

    End Sub

End Class
