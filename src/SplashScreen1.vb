''' <summary>
''' The start form: shows the splash picture, then opens FormMain, whose Load disposes it.
''' </summary>
Public NotInheritable Class SplashScreen1
    Inherits System.Windows.Forms.Form

    Friend WithEvents PictureBoxSplash As System.Windows.Forms.PictureBox

    Public Sub New()
        PictureBoxSplash = New System.Windows.Forms.PictureBox()
        PictureBoxSplash.Dock = DockStyle.Fill
        PictureBoxSplash.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBoxSplash.Image = My.Resources.splash
        ClientSize = New Size(480, 300)
        Controls.Add(PictureBoxSplash)
        FormBorderStyle = FormBorderStyle.None
        StartPosition = FormStartPosition.CenterScreen
        ShowInTaskbar = False
    End Sub

    ''' <summary>
    ''' Refresh paints the picture at once, before FormMain is built and loaded on this same thread,
    ''' which would otherwise hold back the first paint.
    ''' </summary>
    Private Sub SplashScreen1_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Refresh()
        FormMain.Show()
    End Sub

End Class
