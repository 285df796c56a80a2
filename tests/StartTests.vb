Imports Ralvolia

Public Class StartTests

    <Fact>
    Public Sub StartShowsTheUnregisteredMainWindowAndAsksForTheFolders()
        ProgramHost.Start()
        Dim title As String = ProgramHost.OnUi(Function() ProgramHost.Main.Text)
        Assert.Contains("DEMO VERSION", title)
        Dim menus As String() = ProgramHost.OnUi(Function() ProgramHost.Main.MenuStrip1.Items.Cast(Of ToolStripItem).Select(Function(i) i.Text).ToArray())
        Assert.Equal({"Files", "Organs", "Options", "Parameters", "Advanced settings", "Tools", "Help"}, menus)
        Assert.True(ProgramHost.OnUi(Function() ProgramHost.Main.PanelRank.Controls.Count = 90 AndAlso ProgramHost.Main.PanelCouplers.Controls.Count = 44))
        Dim deadline As Date = Now.AddSeconds(10)
        Do Until ProgramHost.OnUi(Function() Global.Ralvolia.My.MyProject.Forms.FormPaths.Visible) OrElse Now > deadline
            Threading.Thread.Sleep(100)
        Loop
        Assert.True(ProgramHost.OnUi(Function() Global.Ralvolia.My.MyProject.Forms.FormPaths.Visible))
    End Sub

End Class
