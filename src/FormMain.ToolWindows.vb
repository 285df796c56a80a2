Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

#Region "Tool windows"

    ''' <summary>
    ''' Show opens the tool window without blocking, so FormMain stays usable while it is open; the
    ''' other handlers down to the Paths item work the same way with their own windows.
    ''' </summary>
    Private Sub ButtonFastControl_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonFastControl.Click
        FastControl.Show()
    End Sub

    Private Sub ButtonTuningTool_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonTuningTool.Click
        FormTuning.Show()
    End Sub

    Private Sub CreateIniFileToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CreateIniFileToolStripMenuItem.Click
        FormCreatePat.Show()
    End Sub

    Private Sub MenuCustomImg_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuCustomImg.Click
        CustomImg.Show()
    End Sub

    Private Sub Menu_HarmonicShaping_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Menu_HarmonicShaping.Click
        FormHarmonic.Show()
    End Sub

    Private Sub Menu_WindModel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Menu_WindModel.Click
        FormDivision.Show()
    End Sub

    ''' <summary>
    ''' Shows a chosen CODF in FormODF; its text becomes the baseline that FormODF's Undo restores.
    ''' </summary>
    Private Sub Menu_Open_a_Codf_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Menu_Open_a_Codf.Click
        ' The dialog is pointed at ODF_Path so the user starts in the folder where CODF files are
        ' kept.
        OpenFileDialog1.InitialDirectory = ODF_Path
        OpenFileDialog1.DefaultExt = "CustomOrgan_Hauptwerk_xml"
        ' Clearing FileName stops a name chosen in an earlier use of this dialog from being
        ' offered again.
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "Custom organ (*.CustomOrgan_Hauptwerk_xml)|*.CustomOrgan_Hauptwerk_xml"
        ' On cancel, FormODF, its text and ODF_Buffer are left exactly as they were.
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' PlainText loads the file as raw XML text instead of parsing it as RTF.
        FormODF.RTB.LoadFile(OpenFileDialog1.FileName, RichTextBoxStreamType.PlainText)
        ' This must come after LoadFile, so the Undo baseline equals the text just loaded.
        ODF_Buffer = FormODF.RTB.Text
        FormODF.Show()
    End Sub

    Private Sub RegisterToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RegisterToolStripMenuItem.Click
        FormRegister.Show()
    End Sub

    Private Sub WhereAreYourPathsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles WhereAreYourPathsToolStripMenuItem.Click
        FormPaths.Show()
    End Sub

#End Region

End Class
