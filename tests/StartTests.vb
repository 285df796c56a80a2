Imports Ralvolia

Public Class StartTests

    ''' <summary>
    ''' Start must show the main window titled as a demo, the seven top menus in this order, 90
    ''' controls in PanelRank and 44 in PanelCouplers, and FormPaths at start.
    ''' </summary>
    <Fact>
    Public Sub StartShowsTheUnregisteredMainWindowThenFormPathsUntilBothFoldersAreChosen()
        ProgramHost.Start()
        Assert.Contains("DEMO VERSION", ProgramHost.OnUi(Function() ProgramHost.Main.Text))
        Dim menus As String() = ProgramHost.OnUi(Function() ProgramHost.Main.MenuStrip1.Items.Cast(Of ToolStripItem).Select(Function(i) i.Text).ToArray())
        Assert.Equal({"Files", "Organs", "Options", "Parameters", "Advanced settings", "Tools", "Help"}, menus)
        Assert.Equal(90, ProgramHost.OnUi(Function() ProgramHost.Main.PanelRank.Controls.Count))
        Assert.Equal(44, ProgramHost.OnUi(Function() ProgramHost.Main.PanelCouplers.Controls.Count))
        Assert.True(ProgramHost.FormPathsShownAtStart)

        Dim root As String = ProgramHost.HostFolders()
        ' Once both folders are chosen, FormPaths is closed and custom_path.txt in the data folder
        ' holds the custom-organ folder under the host root.
        Assert.False(ProgramHost.OnUi(Function() Global.Ralvolia.My.MyProject.Forms.FormPaths.Visible))
        Assert.Equal(Path.Combine(root, "CustomOrganDefinitions"), File.ReadAllText(Path.Combine(ProgramHost.StartupPath, "data", "custom_path.txt")).Trim())

        ' A new start reads both folders back and leaves FormPaths closed.
        Dim again = ProgramHost.OnUi(Function() ProgramHost.NewStart(Function(second) Tuple.Create(Global.Ralvolia.My.MyProject.Forms.FormPaths.Visible, second.prefSampleSetFolder, second.ODF_Path)))
        Assert.False(again.Item1)
        Assert.Equal(Path.Combine(root, "OrganInstallationPackages"), again.Item2)
        Assert.Equal(Path.Combine(root, "CustomOrganDefinitions"), again.Item3)
    End Sub

    ''' <summary>
    ''' Background 3 must become bkGroundStyle 3 with backImgObj pointing at its picture box. The
    ''' WoodLarge item must set knobSelectedStyle 3, tick only itself and give the default button a
    ''' 47 by 47 image.
    ''' </summary>
    <Fact>
    Public Sub BackgroundAndDrawstopStyleChoicesSetWhatThePreviewAndCodfRead()
        ProgramHost.OnUi(Sub()
                             ProgramHost.Click(ProgramHost.Main.PictureBoxBkGrnd3)
                             ProgramHost.Main.WoodLargeMenuItem.PerformClick()
                         End Sub)
        Assert.Equal(3, ProgramHost.OnUi(Function() ProgramHost.Main.bkGroundStyle))
        Assert.True(ProgramHost.OnUi(Function() ProgramHost.Main.backImgObj Is ProgramHost.Main.PictureBoxBkGrnd3))
        Assert.Equal(3, structures.knobSelectedStyle)
        Assert.True(ProgramHost.OnUi(Function() ProgramHost.Main.WoodLargeMenuItem.Checked AndAlso Not ProgramHost.Main.WhiteSmallMenuItem.Checked))
        Assert.Equal(New Size(47, 47), ProgramHost.OnUi(Function() ProgramHost.Main.defaultButton.Image.Size))
    End Sub

End Class
