Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

#Region "Custom organ settings"

    ''' <summary>
    ''' The click handler does nothing itself and only hands off to restrictions_Unregistred.
    ''' </summary>
    Private Sub menu_Organs_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menu_Organs.Click
        restrictions_Unregistred()
    End Sub

    ''' <summary>
    ''' Writes the positions and control styles of the console objects, in the sections and keys
    ''' that Load_CustomOrgan_Setting reads back.
    ''' </summary>
    Private Sub write_Objects_Locations()
        Dim i As Integer
        With RTBox
            ' Only the first section header follows a single line feed. Each later header gets
            ' two, which leaves a blank line between sections.
            .Text = .Text & vbLf & "[STOPKNOBS]"
            For i = 0 To nbr_Of_Ranks - 1
                ' Each stop knob writes three keys with its index appended. For example,
                ' stopKnob(0) at x=120, y=40 with style 3 writes SK_X0=120, SK_Y0=40 and
                ' SK_Style0=3, each on its own line. A count of zero writes only the header.
                .Text = .Text & vbLf & "SK_X" & i & "=" & stopKnob(i).x & vbLf & "SK_Y" & i & "=" & stopKnob(i).y & vbLf & "SK_Style" & i & "=" & stopKnob(i).controlStyleID
            Next
            .Text = .Text & vbLf & vbLf & "[COUPLERKNOBS]"
            For i = 0 To nbr_of_couplers - 1
                .Text = .Text & vbLf & "CK_X" & i & "=" & coupler(i).x & vbLf & "CK_Y" & i & "=" & coupler(i).y & vbLf & "CK_Style" & i & "=" & coupler(i).controlStyleID
            Next
            .Text = .Text & vbLf & vbLf & "[TREMKNOBS]"
            ' Tremulant knobs are counted by nbr_of_manuals, not by a count of their own, so
            ' tremulant needs one entry per manual.
            For i = 0 To nbr_of_manuals - 1
                .Text = .Text & vbLf & "TK_X" & i & "=" & tremulant(i).x & vbLf & "TK_Y" & i & "=" & tremulant(i).y & vbLf & "TK_Style" & i & "=" & tremulant(i).controlStyleID
            Next
            .Text = .Text & vbLf & vbLf & "[MANUALSPOS]"
            For i = 0 To nbr_of_manuals - 1
                .Text = .Text & vbLf & "Man_X" & i & "=" & manual(i).x & vbLf & "Man_Y" & i & "=" & manual(i).y & vbLf & "Man_Style" & i & "=" & manual(i).controlStyleID
            Next
            .Text = .Text & vbLf & vbLf & "[LABELSPOS]"
            For i = 0 To nbr_of_manuals - 1
                .Text = .Text & vbLf & "Lab_X" & i & "=" & manual(i).labelPosX & vbLf & "Lab_Y" & i & "=" & manual(i).labelPosY & vbLf & "Lab_Style" & i & "=" & manual(i).labelControlStyleID
            Next
            .Text = .Text & vbLf & vbLf & "[SWELLBOXPOS]"
            For i = 0 To nbr_of_manuals - 1
                .Text = .Text & vbLf & "Swe_X" & i & "=" & manual(i).swellBoxX & vbLf & "Swe_Y" & i & "=" & manual(i).swellBoxY & vbLf & "Swe_Style" & i & "=" & manual(i).swellboxControlStyleID
            Next
            ' The final line feed ends the last key line, so text appended after it starts on a
            ' fresh line.
            .Text = .Text & vbLf
        End With
    End Sub

#End Region

#Region "Sound"

    Private Sub menuSoundActivated_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuSoundActivated.Click
        menuSoundActivated.Checked = Not menuSoundActivated.Checked
        ' soundOn mirrors the menu check state and gates both the play and stop calls in the stop
        ' button handlers.
        soundOn = menuSoundActivated.Checked
    End Sub

    ''' <summary>
    ''' Plays a sample of the rank: the first .wav of its folder in its sample-set package. A rank
    ''' whose folder holds no sample plays nothing.
    ''' </summary>
    Private Sub play_pipe(ByVal idxman As Integer, ByVal rank As Integer)
        ' The folder is chosen by the rank index alone.
        Dim folder As String = prefSampleSetFolder & "\" & structures.Rank(rank).sampleSet & "\" & structures.Rank(rank).rankFolder
        ' Clearing soundFile first means an early exit leaves it empty rather than naming the
        ' previous rank's sample.
        soundFile = ""
        If Not My.Computer.FileSystem.DirectoryExists(folder) Then Exit Sub
        ' Only the folder itself is searched. Samples in subfolders are not found.
        Dim samples = My.Computer.FileSystem.GetFiles(folder, FileIO.SearchOption.SearchTopLevelOnly, "*.wav")
        If samples.Count = 0 Then Exit Sub
        ' The sort is by text, so "a10.wav" comes before "a2.wav". Zero-padded numbers keep
        ' numeric order.
        soundFile = samples.OrderBy(Function(f) f).First()
        ' Background mode returns at once. The sound keeps playing until the stop button's MouseUp
        ' calls Audio.Stop.
        My.Computer.Audio.Play(soundFile, AudioPlayMode.Background)
    End Sub

#End Region

End Class
