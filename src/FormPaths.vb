''' <summary>
''' Asks the user for two folders, one whose path ends in OrganInstallationPackages and one ending
''' in CustomOrganDefinitions. Each accepted path is written to a text file in the data folder under
''' the startup path and then copied into a FormMain field. The background colour of each path label
''' holds that folder's state: light green means the suffix check and the file write both passed,
''' and red means one of them failed. test_close_Form2 reads both colours on activation and after
''' each pick, and it enables the close button only when both labels are green.
''' </summary>
Public Class FormPaths

    Public Sub New()

        ' Tout appel requis par le concepteur.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Activated fires every time the form regains focus, so the French label texts and the button
    ''' state are refreshed each time, not only on first display.
    ''' </summary>
    Private Sub Form2_Activated(ByVal sender As Object, ByVal e As System.EventArgs) _
                                         Handles Me.Activated

        If French Then
            labelPathLoc01.Text = "FENVEREX a besoin de savoir ou se trouve votre répertoire OrganInstallationPackages"
            LabelPathLoc02.Text = "FENVEREX a besoin de savoir ou se trouve votre répertoire CustomOrganDefinitions"
            ButtonSearch_Package.Text = "Chercher OrganInstallationPackage"
            ButtonSearch_Custom.Text = "Chercher CustomOrganDefinitions"
        End If

        test_close_Form2()

    End Sub

    Private Sub ButtonSearch_Package_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSearch_Package.Click

        Dim appPath As String
        Dim prefsPath As String

        FolderBrowser1.Description = "Search for OrganInstallationPackages"
        FolderBrowser1.RootFolder = System.Environment.SpecialFolder.MyComputer
        FolderBrowser1.ShowNewFolderButton = False
        ' The dialog result is not checked, so SelectedPath is used whether the user confirms or
        ' cancels.
        FolderBrowser1.ShowDialog()

        Label_Package.Text = FolderBrowser1.SelectedPath

        ' This is a case-insensitive suffix check on the last 25 characters. For example,
        ' "D:\x\organinstallationpackages" passes, but "D:\OrganInstallationPackages\sub" fails
        ' and turns the label red.
        If Not (Strings.Right(Label_Package.Text, Len("OrganInstallationPackages")).ToUpper = "OrganInstallationPackages".ToUpper) Then
            Label_Package.BackColor = Color.Red
        Else
            ' The data folder is created first because FileOpen in Output mode cannot create
            ' missing directories.
            appPath = Application.StartupPath + "\data"
            prefsPath = Application.StartupPath + "\data\package_path.txt"
            If Not My.Computer.FileSystem.DirectoryExists(appPath) Then
                My.Computer.FileSystem.CreateDirectory(appPath)
            End If
            Try
                ' Output mode replaces any earlier saved path. File number 1 is shared with the
                ' other handler, and Finally always releases it so the next save can reopen it.
                FileOpen(1, prefsPath, OpenMode.Output)
                Print(1, Label_Package.Text)
                Label_Package.BackColor = Color.LightGreen
                ' The main window gets the path only after the write succeeded; a failed write
                ' turns the label red and leaves this field unchanged.
                FormMain.prefSampleSetFolder = Label_Package.Text
            Catch
                Label_Package.BackColor = Color.Red
            Finally
                FileClose(1)
            End Try
        End If

        test_close_Form2()

    End Sub

    Private Sub ButtonSearch_Custom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSearch_Custom.Click

        Dim prefsPath As String

        FolderBrowser1.Description = "Search For CustomOrganDefinitions"
        FolderBrowser1.RootFolder = System.Environment.SpecialFolder.MyComputer
        FolderBrowser1.ShowNewFolderButton = False
        FolderBrowser1.ShowDialog()

        Label_custom.Text = FolderBrowser1.SelectedPath

        ' This is the same check as for packages, using the 22-character CustomOrganDefinitions
        ' suffix.
        If Not (Strings.Right(Label_custom.Text, Len("CustomOrganDefinitions")).ToUpper = "CustomOrganDefinitions".ToUpper) Then
            Label_custom.BackColor = Color.Red
        Else
            prefsPath = Application.StartupPath + "\data\custom_path.txt"
            If Not My.Computer.FileSystem.DirectoryExists(Application.StartupPath + "\data") Then
                My.Computer.FileSystem.CreateDirectory(Application.StartupPath + "\data")
            End If
            ' Open the file to be written on.
            Try
                FileOpen(1, prefsPath, OpenMode.Output)
                Print(1, Label_custom.Text)
                Label_custom.BackColor = Color.LightGreen
                ' As with the package path, FormMain only receives the folder after Print
                ' succeeds.
                FormMain.prefCustomOrganFolder = Label_custom.Text
            Catch
                Label_custom.BackColor = Color.Red
            Finally
                FileClose(1)
            End Try
        End If

        test_close_Form2()

    End Sub

    ''' <summary>
    ''' Uses the label colours set by both search handlers as the only record of success, so any
    ''' other colour counts as not ready.
    ''' </summary>
    Sub test_close_Form2()

        If Label_Package.BackColor = Color.LightGreen And Label_custom.BackColor = Color.LightGreen Then
            Button_closeForm2.BackColor = Color.LightGreen
            If French Then Button_closeForm2.Text = "OK vous pouvez quitter"
            If Italian Then Button_closeForm2.Text = "Ora si può chiudere"
            If English Then Button_closeForm2.Text = "Now you can close"
            Button_closeForm2.Enabled = True
        Else
            Button_closeForm2.BackColor = Color.IndianRed
            If French Then Button_closeForm2.Text = "Restez, ce n'est pas OK"
            If Italian Then Button_closeForm2.Text = "Non chiudere"
            If English Then Button_closeForm2.Text = "Don't close"
            ' Disabling the button keeps it unusable until both paths have been saved.
            Button_closeForm2.Enabled = False
        End If

    End Sub

    Private Sub Button_closeForm2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_closeForm2.Click

        ' Reached only while the button is enabled, so both paths were saved before closing.
        Me.Close()

    End Sub

End Class
