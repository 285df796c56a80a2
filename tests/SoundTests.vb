Imports Ralvolia

Public Class SoundTests

    ''' <summary>
    ''' Writes a mono 16-bit PCM WAV of 2205 samples at 22050 samples a second, a tenth of a second.
    ''' The RIFF size is 36 + 2205 × 2 = 4446, the byte rate is 44100 = 22050 × 2, the block align
    ''' is 2, and the data is a sine of amplitude 3000.
    ''' </summary>
    Private Shared Sub WriteWav(ByVal file As String)
        Using w As New BinaryWriter(IO.File.Create(file))
            Dim samples As Integer = 2205
            w.Write(Text.Encoding.ASCII.GetBytes("RIFF")) : w.Write(36 + samples * 2) : w.Write(Text.Encoding.ASCII.GetBytes("WAVEfmt "))
            w.Write(16) : w.Write(CShort(1)) : w.Write(CShort(1)) : w.Write(22050) : w.Write(44100) : w.Write(CShort(2)) : w.Write(CShort(16))
            w.Write(Text.Encoding.ASCII.GetBytes("data")) : w.Write(samples * 2)
            For i As Integer = 1 To samples
                w.Write(CShort(3000 * Math.Sin(i / 10.0)))
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Two samples are written for the Bourdon16 rank of package 001154. With sound on, cb01
    ''' selects 036-C.wav as soundFile even though 037-C#.wav was written first. cb02's rank has no
    ''' samples, so soundFile is empty while the stop is still ticked. With sound off, soundOn is
    ''' false and no file is chosen.
    ''' </summary>
    <Fact>
    Public Sub WithSoundOnAStopClickPlaysASampleOfItsRankAndARankWithoutSamplesIsStillTicked()
        Dim folder As String = Path.Combine(ProgramHost.HostFolders(), "OrganInstallationPackages", "001154", "Bourdon16")
        Directory.CreateDirectory(folder)
        WriteWav(Path.Combine(folder, "037-C#.wav"))
        WriteWav(Path.Combine(folder, "036-C.wav"))
        ProgramHost.OnUi(Sub()
                             ProgramHost.Main.MenuOpenDefaultTemplate.PerformClick()
                             ' The item toggles, so it is clicked only when not already checked.
                             If Not ProgramHost.Main.menuSoundActivated.Checked Then ProgramHost.Main.menuSoundActivated.PerformClick()
                             ProgramHost.Main.RadioButtonGreat.Checked = True
                             ProgramHost.Click(ProgramHost.Main.cb01)
                         End Sub)
        Assert.Equal(Path.Combine(folder, "036-C.wav"), ProgramHost.OnUi(Function() ProgramHost.Main.soundFile))

        ProgramHost.OnUi(Sub() ProgramHost.Click(ProgramHost.Main.cb02))
        Assert.Equal("", ProgramHost.OnUi(Function() ProgramHost.Main.soundFile))
        Assert.True(structures.stopRank(Manuals.ii_Great, 1).boxChecked)

        ProgramHost.OnUi(Sub()
                             ProgramHost.Main.menuSoundActivated.PerformClick()
                             ProgramHost.Click(ProgramHost.Main.cb01)
                         End Sub)
        Assert.False(ProgramHost.OnUi(Function() ProgramHost.Main.soundOn))
        Assert.Equal("", ProgramHost.OnUi(Function() ProgramHost.Main.soundFile))
    End Sub

End Class
