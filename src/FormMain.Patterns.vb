Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

#Region "Patterns"

    Private Sub MenuOpenDefaultTemplate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuOpenDefaultTemplate.Click
        load_pattern(Application.StartupPath & "\Fenverex.Pat")
    End Sub

    Private Sub MenuOpenStAnneMoseleyTemplate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuOpenStAnneMoseleyTemplate.Click
        load_pattern(Application.StartupPath & "\StAnneMoseley.Pat")
    End Sub

    Private Sub MenuOpenPersonalTemplate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuOpenPersonalTemplate.Click
        OpenFileDialog1.InitialDirectory = Application.StartupPath
        OpenFileDialog1.DefaultExt = "Pat"
        ' Clearing FileName stops the dialog from prefilling the previous selection.
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "Pattern (*.Pat)|*.Pat"
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then load_pattern(OpenFileDialog1.FileName)
    End Sub

    ''' <summary>
    ''' Loads a pattern (.Pat): its [requiredNN] packages and its [rankNN] ranks, rank01 for Rank(0),
    ''' then labels the rank buttons and reads the stops' volume, pitch and tremulant values.
    ''' </summary>
    Public Sub load_pattern(ByVal fileName As String)
        Dim pattern As New IniFile(fileName)
        Dim section As String
        Dim i As Integer

        ' iniFile keeps the full path of the loaded pattern, while patternName keeps only the file
        ' name shown in the text box.
        iniFile = fileName
        patternName = System.IO.Path.GetFileName(fileName)
        TextBoxPatternName.Text = patternName

        ' Sections required00 to required10 are read, 11 at most. A section with an empty
        ' PackageID is skipped without leaving a gap: if only required00 and required02 are set,
        ' they fill slots 0 and 1 and requiredCount ends at 2.
        requiredCount = 0
        For i = 0 To 10
            section = "required" & Format(i, "00")
            If pattern.GetString(section, "PackageID", "") <> "" Then
                PackageID(requiredCount) = Val(pattern.GetString(section, "PackageID", "0"))
                packageName(requiredCount) = pattern.GetString(section, "Name", "")
                packageShortName(requiredCount) = pattern.GetString(section, "ShortName", "")
                SupplierID(requiredCount) = Val(pattern.GetString(section, "SupplierID", "0"))
                SupplierName(requiredCount) = pattern.GetString(section, "SupplierName", "")
                MinimumVersion(requiredCount) = pattern.GetString(section, "MinimumVersion", "")
                requiredCount += 1
            End If
        Next

        nbrRankInTheSet = 0
        ' The loop runs nbr_Of_Ranks + 1 times, so Rank needs that many entries. Section names are
        ' one above the index, so i = 0 reads rank01.
        For i = 0 To nbr_Of_Ranks
            section = "rank" & Format(i + 1, "00")
            ' Every slot is replaced with a new StructureRank first, so ranks from an earlier
            ' pattern do not carry over into slots this file leaves empty.
            Rank(i) = New StructureRank()
            ' The last slot, i = nbr_Of_Ranks, is reset but never filled.
            If i < nbr_Of_Ranks AndAlso pattern.GetString(section, "rankName", "") <> "" Then
                With Rank(i)
                    .rankNumber = pattern.GetString(section, "rankNumber", (i + 1).ToString)
                    .rankName = pattern.GetString(section, "rankName", "")
                    .stopColor = ColorTranslator.FromHtml(pattern.GetString(section, "color", "Black"))
                    .sampleSet = pattern.GetString(section, "sampleSet", "")
                    .rankFolder = pattern.GetString(section, "sampleFolder", "")
                    ' Only the value True marks the rank as percussive; any other text, or a
                    ' missing key, leaves it off.
                    .isPercussive = (pattern.GetString(section, "percussif", "") = "True")
                    .NormalReleaseFolder = pattern.GetString(section, "releaseFolder", "")
                    .mediumReleaseFolder = pattern.GetString(section, "mediumReleaseFolder", "")
                    .mediumDuration = pattern.GetString(section, "mediumDuration", "")
                    .shortReleaseFolder = pattern.GetString(section, "shortReleaseFolder", "")
                    .shortDuration = pattern.GetString(section, "shortDuration", "")
                    ' Each release flag is Y exactly when its folder value is non-empty.
                    .withSeparateNormalRelease = If(.NormalReleaseFolder <> "", "Y", "N")
                    .withSeparateMediumRelease = If(.mediumReleaseFolder <> "", "Y", "N")
                    .withSeparateShortRelease = If(.shortReleaseFolder <> "", "Y", "N")
                    .reverbTail = "2000"
                End With
                ' This keeps the highest filled index plus one, not a count: if rank01 and rank03
                ' are set and rank02 is empty, the result is 3.
                nbrRankInTheSet = i + 1
            End If
        Next

        init_rank_textes()
        init_stops_Infos()
        totalStopsCount = 0
        TextBoxNbTotalStops.Text = "0"
        ' The paint handlers are called directly with Nothing for both arguments to redraw the
        ' panels at once.
        PanelRank_Paint(Nothing, Nothing)
        PanelSamples_Paint(Nothing, Nothing)
    End Sub

#End Region

End Class
