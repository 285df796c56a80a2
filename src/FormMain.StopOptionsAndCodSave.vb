' Keeps the in-memory organ model in step with the stop-option controls and turns that model into
' a Custom Organ Data (.COD) text file. Each event handler copies a checkbox, radio button, text
' box or menu state straight into structures.Rank or structures.stopRank for the current
' activeManual and activeRank. Saving runs a fixed chain: write_Custom_Organ_Settings clears
' RTBox, each later writer appends bracketed [SECTION] headers followed by key=value lines, and
' save_COD_File writes RTBox to disk as plain text. RTBox is the shared buffer, so the writers
' depend on that call order.
Option Strict Off
Option Explicit On

Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The medium-release flag is held per rank, not per manual, as the string "Y" or "N".
    ''' write_ranks_settings compares it with ToUpper = "Y" to decide whether to emit
    ''' mediumReleaseFolder and mediumDuration.
    ''' </summary>
    Private Sub CheckBoxRelease_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxMediumRelease.CheckedChanged

        If CheckBoxMediumRelease.Checked Then
            structures.Rank(activeRank).withSeparateMediumRelease = "Y"
        Else
            structures.Rank(activeRank).withSeparateMediumRelease = "N"
        End If
    End Sub

    '-----------------------------------------------------------------------------------
    Private Sub RadioButton_Transpo3rd(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonTranspo3.CheckedChanged
        ' Each transposition button stores a fixed signed offset in the stop-rank's transpo field,
        ' which write_stopranks_settings writes out as the transpo= line. The octave buttons use
        ' +1200 and -1200, so 400, 700 and 1000 sit on that same scale.
        structures.stopRank(activeManual, activeRank).transpo = 400
    End Sub

    '-----------------------------------------------------------------------------------
    Private Sub RadioButton_Transpo0(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonTranspo0.CheckedChanged
        structures.stopRank(activeManual, activeRank).transpo = 0
    End Sub

    '-----------------------------------------------------------------------------------
    Private Sub RadioButton_Transpo5th(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonTranspo5.CheckedChanged
        structures.stopRank(activeManual, activeRank).transpo = 700
    End Sub

    '-----------------------------------------------------------------------------------
    Private Sub RadioButton_Transpo7th(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonTranspo7.CheckedChanged
        structures.stopRank(activeManual, activeRank).transpo = 1000
    End Sub

    '-----------------------------------------------------------------------------------
    Private Sub RadioButton_OctaveUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonOctaveUp.CheckedChanged
        structures.stopRank(activeManual, activeRank).transpo = 1200
    End Sub

    '-----------------------------------------------------------------------------------
    Private Sub RadioButton_OctaveDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonOctaveDown.CheckedChanged
        structures.stopRank(activeManual, activeRank).transpo = -1200
    End Sub

    '-----------------------------------------------------------------------------------
    Private Sub TextBoxDisplayedName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxDisplayedName.TextChanged
        ' Runs on every keystroke, so displayedName always matches the box contents. It is written
        ' as displayedName= in the stop section.
        structures.stopRank(activeManual, activeRank).displayedName = TextBoxDisplayedName.Text
    End Sub

    '-----------------------------------------------------------------------------------
    Private Sub AllSwellIsEnclosed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuAllSwellEnclosed.Click
        Dim r As Integer
        ' The menu item acts as a toggle. Only the step to checked does any work: unchecking
        ' leaves the enclosures already assigned on the Swell manual as they are.
        menuAllSwellEnclosed.Checked = Not (menuAllSwellEnclosed.Checked)
        If menuAllSwellEnclosed.Checked = True Then
            ' Loops over every rank slot on the Swell manual, not just ticked stops. A later tick
            ' of any of them therefore saves with this enclosure already set.
            For r = 0 To structures.nbr_Of_Ranks - 1
                structures.stopRank(Swell, r).enclosure = swBoxID(Swell)
                ' A swellBoxModel of 0 is raised to 1 so an enclosed rank never carries model 0.
                ' Ranks that already have a model keep it.
                If structures.stopRank(Swell, r).swellBoxModel = 0 Then structures.stopRank(Swell, r).swellBoxModel = 1
            Next
            ' Keeps the shared swell-box control in line with the rule above: it shows at least 1
            ' once something is enclosed.
            If NumericSwellBox.Value = 0 Then NumericSwellBox.Value = 1
        End If
    End Sub

    '-----------------------------------------------------------------------------------
    Private Sub AllPositiveIsEnclosed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuAllPositiveEnclosed.Click
        Dim r As Integer
        ' Same toggle pattern as the Swell menu, applied to the Positive manual's rank slots and
        ' its own swBoxID entry.
        menuAllPositiveEnclosed.Checked = Not (menuAllPositiveEnclosed.Checked)
        If menuAllPositiveEnclosed.Checked = True Then
            For r = 0 To structures.nbr_Of_Ranks - 1
                structures.stopRank(Positive, r).enclosure = swBoxID(Positive)
                If structures.stopRank(Positive, r).swellBoxModel = 0 Then structures.stopRank(Positive, r).swellBoxModel = 1
            Next
            If NumericSwellBox.Value = 0 Then NumericSwellBox.Value = 1
        End If
    End Sub

    '-----------------------------------------------------------------------------------
    Private Sub AllChoirIsEnclosed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuAllChoirEnclosed.Click
        Dim r As Integer
        ' Same toggle pattern as the Swell menu, applied to the choir manual's rank slots and its
        ' own swBoxID entry.
        menuAllChoirEnclosed.Checked = Not (menuAllChoirEnclosed.Checked)
        If menuAllChoirEnclosed.Checked = True Then
            For r = 0 To structures.nbr_Of_Ranks - 1
                structures.stopRank(choir, r).enclosure = swBoxID(choir)
                If structures.stopRank(choir, r).swellBoxModel = 0 Then structures.stopRank(choir, r).swellBoxModel = 1
            Next
            If NumericSwellBox.Value = 0 Then NumericSwellBox.Value = 1
        End If
    End Sub

    ''' <summary>
    ''' Reapplies an "all enclosed" menu choice to the current stop-rank. At most one of the three
    ''' blocks matches, because each one tests a different value of activeManual.
    ''' </summary>
    Private Sub enclose_active_stops()
        With structures.stopRank(activeManual, activeRank)

            If menuAllSwellEnclosed.Checked And activeManual = Swell Then
                .enclosure = swBoxID(activeManual)
                ' Setting Checked to True raises CheckBoxIsEnclosed_CheckedChanged if the box was
                ' unchecked. That handler sets the label, enables NumericSwellBox and raises a 0
                ' value to 1, so the stop shows as enclosed in the UI as well as in the model.
                CheckBoxIsEnclosed.Checked = True
                CheckBoxIsEnclosed.Refresh()
                ' Joint à  CheckBoxIsEnclosed_CheckedChanged
            End If

            If menuAllPositiveEnclosed.Checked And activeManual = Positive Then
                .enclosure = swBoxID(activeManual)
                CheckBoxIsEnclosed.Checked = True
                CheckBoxIsEnclosed.Refresh()
                ' Joint à  CheckBoxIsEnclosed_CheckedChanged
            End If

            If menuAllChoirEnclosed.Checked And activeManual = choir Then
                .enclosure = swBoxID(activeManual)
                CheckBoxIsEnclosed.Checked = True
                CheckBoxIsEnclosed.Refresh()
                ' Joint à  CheckBoxIsEnclosed_CheckedChanged
            End If

        End With
    End Sub

    '-----------------------------------------------------------------------------------

    Private Sub CheckBoxIsEnclosed_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxIsEnclosed.CheckedChanged

        ' Ticking encloses the current stop-rank in its manual's swell box, as
        ' swBoxID(activeManual), and makes sure the box model is at least 1.
        If CheckBoxIsEnclosed.Checked Then
            structures.stopRank(activeManual, activeRank).enclosure = swBoxID(activeManual)
            LabelEnclosure.Text = swBoxID(activeManual)
            NumericSwellBox.Enabled = True
            If NumericSwellBox.Value = 0 Then NumericSwellBox.Value = 1
            ' Joint à  enclose_active_stops
        Else
            ' An enclosure of 0 means not enclosed. write_stopranks_settings then omits both the
            ' enclosure= and swellBoxModel= lines for this stop.
            structures.stopRank(activeManual, activeRank).enclosure = 0
            LabelEnclosure.Text = ""
            ' Resetting to 0 before disabling matters: a later tick sees 0 and sets the value back
            ' to 1.
            NumericSwellBox.Value = 0
            NumericSwellBox.Enabled = False
        End If

    End Sub

    '-----------------------------------------------------------------------------------
    Private Sub CheckBoxIsPercussive_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxIsPercussive.CheckedChanged

        ' isPercussive is a per-rank flag. Ticking only sets that flag.
        If CheckBoxIsPercussive.Checked Then
            structures.Rank(activeRank).isPercussive = CheckBoxIsPercussive.Checked
        Else
            ' Unticking also clears the per-stop isPercu flag, but only on the active manual. The
            ' same rank on other manuals keeps its isPercu value.
            structures.Rank(activeRank).isPercussive = False
            structures.stopRank(activeManual, activeRank).isPercu = False
        End If

    End Sub

    '-----------------------------------------------------------------------------------
    Private Sub Prepare_CustomOrgan_Settings(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Save_Custom_Organ_Settings.Click
        ' Order matters. write_Custom_Organ_Settings empties RTBox, and each later writer appends
        ' to it. Calling any writer before it would have its text wiped, and skipping it would
        ' stack the new output onto the previous save.
        write_Custom_Organ_Settings()
        write_wind_settings()
        write_ranks_settings()
        write_stopranks_settings()
        write_Objects_Locations()
        write_couplers_settings()
        ' The buffer is built before the dialog opens. If the user cancels, RTBox still holds the
        ' full text but no file is written.
        save_COD_File()
    End Sub

    Public Sub save_COD_File()

        filetype = RichTextBoxStreamType.PlainText
        Dim fileName As String
        ' Format with "MMM-dd-yyyy h-mm" uses hyphens in place of slashes and colons, for example
        ' "Mar-05-2024 9-07".
        Dim timeStamp As String = Format(Now, "MMM-dd-yyyy h-mm")

        Try
            SaveFileDialog1.AddExtension = True
            SaveFileDialog1.InitialDirectory = Application.StartupPath & "\COD Files"
            SaveFileDialog1.DefaultExt = "COD"
            SaveFileDialog1.Filter = "Custom Organ Data (*.COD)|*.COD"
            ' The organ name is offered as the default file name. AddExtension and DefaultExt
            ' append ".COD" when the user types no extension.
            SaveFileDialog1.FileName = TextBoxOrganName.Text
            If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
            fileName = SaveFileDialog1.FileName
            ' RTBox is saved as PlainText, so the file holds exactly the key=value text the
            ' writers built, with no rich-text markup.
            RTBox.SaveFile(fileName, filetype)

        Catch
            If French Then MsgBox("Les réglages de votre orgue n'ont pas pu être sauvés.")
            If Italian Then MsgBox("Le impostazioni del vostro organo non possono essere salvate.")
            If English Then MsgBox("Your Organ setup has not been saved !!!")
        End Try

    End Sub

    Private Sub write_Custom_Organ_Settings()

        Dim man As Integer

        With RTBox
            ' Clearing the text here is what makes this method the required first step of the save
            ' chain.
            .Text = ""
            ' Every line is prefixed with vbLf, so the file starts with an empty line and sections
            ' are separated by extra vbLf lines rather than closed.
            .Text = .Text & vbLf & "[CONSOLE]"
            .Text = .Text & vbLf & "name=" & TextBoxOrganName.Text

            ' Every manual gets a key(n)= line. Only activated manuals also get a Divisionals
            ' count. For a manual named X with index 1 and 61 keys, the output is key(1)=61,
            ' X_Actived=Y and X_Divisionals=n.
            For man = 0 To nbr_of_manuals - 1
                .Text = .Text & vbLf & "key(" & man & ")=" & structures.manual(man).numberOfKeys
                If (structures.manual(man).is_Actived) Then
                    .Text = .Text & vbLf & structures.manual(man).name & "_Actived=Y"
                    .Text = .Text & vbLf & structures.manual(man).name & "_Divisionals=" & structures.manual(man).numberOfDivisionals.ToString
                Else
                    .Text = .Text & vbLf & structures.manual(man).name & "_Actived=N"
                End If
            Next

            .Text = .Text & vbLf & "screenH=" & screenH
            .Text = .Text & vbLf & "screenW=" & screenW
            ' The values from the style and image fields are concatenated with the & operator,
            ' which converts them to their default string form. No quoting or escaping is applied,
            ' so a value containing a line break would split the entry.
            .Text = .Text & vbLf & "drawstopStyle=" & knobSelectedStyle
            .Text = .Text & vbLf & "bkgroundImg=" & bkGroundStyle
            .Text = .Text & vbLf & "imagePackage=" & customImage.required
            .Text = .Text & vbLf & "imageFolder=" & customImage.folder
            .Text = .Text & vbLf & "imageFile=" & customImage.file
            .Text = .Text & vbLf & "imageName=" & customImage.name

            .Text = .Text & vbLf
            .Text = .Text & vbLf & "[PATTERN]"
            .Text = .Text & vbLf & "RequiredPattern=" & patternName
            ' nbrRankInTheSet also bounds the number of [RANK_nn] sections that
            ' write_ranks_settings emits.
            .Text = .Text & vbLf & "NumberOfRanks=" & nbrRankInTheSet
            .Text = .Text & vbLf
        End With
    End Sub

    '******************************************************************************

    Public Sub write_wind_settings()
        Dim man As Integer
        With RTBox
            .Text = .Text & vbLf & "[WINDS]"
            ' Wind values are written only for activated manuals. Each key carries the manual
            ' index as a suffix, so manual 2 produces volMetresCubed2=, areaMetresSquared2= and so
            ' on.
            For man = 0 To nbr_of_manuals - 1
                If (structures.manual(man).is_Actived) Then
                    .Text = .Text & vbLf & "volMetresCubed" & man.ToString & "=" & structures.manual(man).volMetresCubed
                    .Text = .Text & vbLf & "areaMetresSquared" & man.ToString & "=" & structures.manual(man).areaMetresSquared
                    ' The key is spelled dampingCoef while the field is dampingCoeff. Whatever
                    ' reads the file must use the key spelling.
                    .Text = .Text & vbLf & "dampingCoef" & man.ToString & "=" & structures.manual(man).dampingCoeff
                    .Text = .Text & vbLf & "pressureDrop" & man.ToString & "=" & structures.manual(man).pressureDrop
                    .Text = .Text & vbLf & "flowRateDiv" & man.ToString & "=" & structures.manual(man).flowRateDiv
                End If
            Next
        End With
    End Sub

    '******************************************************************************
    Public Sub write_ranks_settings()
        Dim r As Integer

        With RTBox
            ' One section per rank in the current set. Format "00" pads the index, so rank 7
            ' becomes [RANK_07]. An index of 100 or more prints in full, for example [RANK_100].
            For r = 0 To nbrRankInTheSet - 1
                .Text = .Text & vbLf & "[RANK_" & Format(r, "00") & "]"
                .Text = .Text & vbLf & "sampleSet=" & structures.Rank(r).sampleSet
                .Text = .Text & vbLf & "samplefolder=" & structures.Rank(r).rankFolder
                .Text = .Text & vbLf & "rankNumber=" & structures.Rank(r).rankNumber
                .Text = .Text & vbLf & "rankName=" & structures.Rank(r).rankName
                .Text = .Text & vbLf & "percussif=" & structures.Rank(r).isPercussive
                ' Each release-folder group appears only when its flag is "Y", ignoring case. The
                ' flag must be a non-Nothing string, or ToUpper throws. That exception is not
                ' caught here, so it would abort the whole save chain.
                If (structures.Rank(r).withSeparateNormalRelease.ToUpper = "Y") Then
                    .Text = .Text & vbLf & "releaseFolder=" & structures.Rank(r).NormalReleaseFolder
                End If
                If (structures.Rank(r).withSeparateMediumRelease.ToUpper = "Y") Then
                    .Text = .Text & vbLf & "mediumReleaseFolder=" & structures.Rank(r).mediumReleaseFolder
                    .Text = .Text & vbLf & "mediumDuration=" & structures.Rank(r).mediumDuration
                End If
                If (structures.Rank(r).withSeparateShortRelease.ToUpper = "Y") Then
                    .Text = .Text & vbLf & "shortReleaseFolder=" & structures.Rank(r).shortReleaseFolder
                    .Text = .Text & vbLf & "shortDuration=" & structures.Rank(r).shortDuration
                End If

                .Text = .Text & vbLf & "truncationMode=" & structures.Rank(r).truncationMode
                .Text = .Text & vbLf & "reverbTail=" & structures.Rank(r).reverbTail
                ' This line ends the section with vbCrLf, while every other line uses a bare vbLf,
                ' so rank sections end in a CR LF pair.
                .Text = .Text & vbCrLf
            Next
        End With
    End Sub

    Public Sub write_stopranks_settings()

        Dim man As Integer
        Dim jrank As Integer

        With RTBox
            ' The loop covers every manual and every rank slot. Only stop-ranks whose boxChecked
            ' flag is set produce a section, so unticked stops leave no trace in the file.
            For man = 0 To structures.nbr_of_manuals - 1
                For jrank = 0 To structures.nbr_Of_Ranks - 1
                    If stopRank(man, jrank).boxChecked Then
                        .Text = .Text & vbLf
                        ' The header joins a one-digit manual index with a two-digit rank index.
                        ' Manual 1, rank 5 gives [STOP_105]. A manual index of 10 or more would
                        ' run into the rank digits.
                        .Text = .Text & vbLf & "[STOP_" & Format(man, "0") & Format(jrank, "00") & "]"

                        If (structures.stopRank(man, jrank).isStereo) Then
                            .Text = .Text & vbLf & "isStereo=Y"
                        Else
                            .Text = .Text & vbLf & "isStereo=N"
                        End If
                        .Text = .Text & vbLf & "pipesLayout=" & structures.stopRank(man, jrank).pipesLayout
                        ' Always written as "checked= Y", with a space, because only checked stops
                        ' reach this point.
                        .Text = .Text & vbLf & "checked= Y"
                        .Text = .Text & vbLf & "displayedName=" & structures.stopRank(man, jrank).displayedName
                        .Text = .Text & vbLf & "volume36=" & structures.stopRank(man, jrank).volume36
                        .Text = .Text & vbLf & "volume96=" & structures.stopRank(man, jrank).volume96
                        .Text = .Text & vbLf & "pitch36=" & structures.stopRank(man, jrank).pitch36
                        .Text = .Text & vbLf & "pitch96=" & structures.stopRank(man, jrank).pitch96
                        .Text = .Text & vbLf & "transpo=" & structures.stopRank(man, jrank).transpo
                        ' enclosure and swellBoxModel are written as a pair and only for enclosed
                        ' stops. This matches the 0-means-not-enclosed rule set by
                        ' CheckBoxIsEnclosed_CheckedChanged.
                        If stopRank(man, jrank).enclosure <> 0 Then
                            .Text = .Text & vbLf & "enclosure=" & structures.stopRank(man, jrank).enclosure
                            .Text = .Text & vbLf & "swellBoxModel=" & structures.stopRank(man, jrank).swellBoxModel
                        End If
                        ' Tremulant keys are written only for a positive tremulantID. The
                        ' amplitude comes from the separate stopTremulantAmp array, not from the
                        ' stop-rank record.
                        If (structures.stopRank(man, jrank).tremulantID > 0) Then
                            .Text = .Text & vbLf & "tremulant=" & structures.stopRank(man, jrank).tremulantID
                            .Text = .Text & vbLf & "tremulantAmp=" & stopTremulantAmp(man, jrank)
                            .Text = .Text & vbLf & "tremulantModel=" & structures.stopRank(man, jrank).tremulantModel
                        End If
                        ' reverbTail is written only when it differs from 2000.
                        If (structures.stopRank(man, jrank).reverbTail <> 2000) Then
                            .Text = .Text & vbLf & "reverbTail=" & structures.stopRank(man, jrank).reverbTail
                        End If
                        ' A blank line after each stop section, since sections are separated by
                        ' empty lines rather than closed.
                        .Text = .Text & vbLf
                    End If
                Next
            Next
        End With
    End Sub

    '***************************************************************************
    Public Sub write_couplers_settings()

        With RTBox
            .Text = .Text & vbLf
            ' Couplers are written as a fixed list of 44 checkboxes, c01 to c44. Only checked
            ' couplers produce a line, so an unchecked coupler is recorded only by the absence of
            ' its key.
            .Text = .Text & vbLf & "[COUPLERS]"
            If CheckBoxCoupler01.Checked = True Then .Text = .Text & vbLf & "c01=Y"
            If CheckBoxCoupler02.Checked = True Then .Text = .Text & vbLf & "c02=Y"
            If CheckBoxCoupler03.Checked = True Then .Text = .Text & vbLf & "c03=Y"
            If CheckBoxCoupler04.Checked = True Then .Text = .Text & vbLf & "c04=Y"
            If CheckBoxCoupler05.Checked = True Then .Text = .Text & vbLf & "c05=Y"
            If CheckBoxCoupler06.Checked = True Then .Text = .Text & vbLf & "c06=Y"
            If CheckBoxCoupler07.Checked = True Then .Text = .Text & vbLf & "c07=Y"
            If CheckBoxCoupler08.Checked = True Then .Text = .Text & vbLf & "c08=Y"
            If CheckBoxCoupler09.Checked = True Then .Text = .Text & vbLf & "c09=Y"
            If CheckBoxCoupler10.Checked = True Then .Text = .Text & vbLf & "c10=Y"
            If CheckBoxCoupler11.Checked = True Then .Text = .Text & vbLf & "c11=Y"
            If CheckBoxCoupler12.Checked = True Then .Text = .Text & vbLf & "c12=Y"

            If CheckBoxCoupler13.Checked = True Then .Text = .Text & vbLf & "c13=Y"
            If CheckBoxCoupler14.Checked = True Then .Text = .Text & vbLf & "c14=Y"
            If CheckBoxCoupler15.Checked = True Then .Text = .Text & vbLf & "c15=Y"
            If CheckBoxCoupler16.Checked = True Then .Text = .Text & vbLf & "c16=Y"
            If CheckBoxCoupler17.Checked = True Then .Text = .Text & vbLf & "c17=Y"
            If CheckBoxCoupler18.Checked = True Then .Text = .Text & vbLf & "c18=Y"
            If CheckBoxCoupler19.Checked = True Then .Text = .Text & vbLf & "c19=Y"
            If CheckBoxCoupler20.Checked = True Then .Text = .Text & vbLf & "c20=Y"
            If CheckBoxCoupler21.Checked = True Then .Text = .Text & vbLf & "c21=Y"
            If CheckBoxCoupler22.Checked = True Then .Text = .Text & vbLf & "c22=Y"
            If CheckBoxCoupler23.Checked = True Then .Text = .Text & vbLf & "c23=Y"
            If CheckBoxCoupler24.Checked = True Then .Text = .Text & vbLf & "c24=Y"
            If CheckBoxCoupler25.Checked = True Then .Text = .Text & vbLf & "c25=Y"
            If CheckBoxCoupler26.Checked = True Then .Text = .Text & vbLf & "c26=Y"
            If CheckBoxCoupler27.Checked = True Then .Text = .Text & vbLf & "c27=Y"
            If CheckBoxCoupler28.Checked = True Then .Text = .Text & vbLf & "c28=Y"
            If CheckBoxCoupler29.Checked = True Then .Text = .Text & vbLf & "c29=Y"
            If CheckBoxCoupler30.Checked = True Then .Text = .Text & vbLf & "c30=Y"
            If CheckBoxCoupler31.Checked = True Then .Text = .Text & vbLf & "c31=Y"
            If CheckBoxCoupler32.Checked = True Then .Text = .Text & vbLf & "c32=Y"
            If CheckBoxCoupler33.Checked = True Then .Text = .Text & vbLf & "c33=Y"
            If CheckBoxCoupler34.Checked = True Then .Text = .Text & vbLf & "c34=Y"
            If CheckBoxCoupler35.Checked = True Then .Text = .Text & vbLf & "c35=Y"
            If CheckBoxCoupler36.Checked = True Then .Text = .Text & vbLf & "c36=Y"
            If CheckBoxCoupler37.Checked = True Then .Text = .Text & vbLf & "c37=Y"
            If CheckBoxCoupler38.Checked = True Then .Text = .Text & vbLf & "c38=Y"
            If CheckBoxCoupler39.Checked = True Then .Text = .Text & vbLf & "c39=Y"
            If CheckBoxCoupler40.Checked = True Then .Text = .Text & vbLf & "c40=Y"
            If CheckBoxCoupler41.Checked = True Then .Text = .Text & vbLf & "c41=Y"
            If CheckBoxCoupler42.Checked = True Then .Text = .Text & vbLf & "c42=Y"

            If CheckBoxCoupler43.Checked = True Then .Text = .Text & vbLf & "c43=Y"
            If CheckBoxCoupler44.Checked = True Then .Text = .Text & vbLf & "c44=Y"

            ' A final empty line ends the buffer, and save_COD_File writes it out just after this
            ' method returns.
            .Text = .Text & vbLf
        End With
    End Sub

End Class
