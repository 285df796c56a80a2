' Lets the user choose a custom background image and hands it to FormMain. On load it checks a
' chain of folders under FormMain.prefSampleSetFolder, storing each in customImage.path, and sets
' FormMain.bkGroundStyle to 6 only when every folder exists. Loading an image previews it from
' customImage.path and copies its pixel size into FormMain's screen-size controls. OK publishes
' the previewed image as FormMain's sixth background and closes the form, while Cancel just closes
' it.
Imports System.IO

Public Class CustomImg

    Private Sub CustomImg_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        ' Activated fires each time the form regains focus, so the hint always shows FormMain's
        ' current screenW and screenH.
        If french Then
            LabelImgSize.Text = "Pour remplir l'écran, votre image doit faire" &
                FormMain.screenW & " x " & FormMain.screenH & " pixels."
        Else
            LabelImgSize.Text = "To fill the screen, your image should be" &
                FormMain.screenW & " x " & FormMain.screenH & " pixels."
        End If
    End Sub


    Private Sub CustomImg_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        If french Then
            Label1.Text = "Vous pouvez utiliser votre propre image de fond."
            Label2.Text = "Votre image doit etre dans le repertoire OrganInstallationPackages/0011154/background_images."
            Label3.Text = "Cliquez OK ou ANNULER pour fermer la fenetre"
            ButtonLoadImage.Text = "CHARGER IMAGE"
            ButtonCancel.Text = "ANNULER"
        End If

        ' customImage.path is overwritten one level at a time, so after an early exit it still
        ' holds the deepest folder that was tried.
        customImage.path = FormMain.prefSampleSetFolder

        If My.Computer.FileSystem.DirectoryExists(customImage.path) = False Then
            If french Then
                MsgBox("Désolé, impossible de trouver le dossier ""OrganInstallationPackages"" dans votre ordinateur.")
            Else
                MsgBox("Sorry, I cannot find the folder ""OrganInstallationPackages"" in your computer.")
            End If
            ' Leaving here also skips the later checks and the bkGroundStyle assignment.
            Exit Sub
        End If

        customImage.path = FormMain.prefSampleSetFolder & "\" & "001154"

        If My.Computer.FileSystem.DirectoryExists(customImage.path) = False Then
            If french Then
                MsgBox("Désolé, impossible de trouver le dossier ""OrganInstallationPackages/001154/background_images"" dans votre ordinateur.")
            Else
                MsgBox("Sorry, I cannot find the folder ""OrganInstallationPackages/001154/background_images"" in your computer.")
            End If
            Exit Sub
        End If

        customImage.path = FormMain.prefSampleSetFolder & "/" & "001154" & "/" & "background_images"

        If My.Computer.FileSystem.DirectoryExists(customImage.path) = False Then
            If french Then
                MsgBox("Désolé, impossible de trouver le dossier ""OrganInstallationPackages/001154/background_images"" dans votre ordinateur.")
            Else
                MsgBox("Sorry, I cannot find the folder ""OrganInstallationPackages/001154/background_images"" in your computer.")
            End If
            Exit Sub
        End If

        ' Reached only when the root, 001154 and background_images folders all exist.
        FormMain.bkGroundStyle = 6 '' custom back ground number = 6

    End Sub

    Private Sub ButtonLoadImage_Click(sender As Object, e As EventArgs) Handles ButtonLoadImage.Click

        ' Configuration the File Open dialog box & display it.
        OpenFileDialogForImg.FileName = String.Empty
        ' If Load stopped early, the dialog opens in the last folder it tried.
        OpenFileDialogForImg.InitialDirectory = customImage.path & "/"
        OpenFileDialogForImg.DefaultExt = "jpg"
        OpenFileDialogForImg.Filter =
            "Background image (*.JPG)|*.JPG|All files (*.*)|*.*"

        If OpenFileDialogForImg.ShowDialog() = DialogResult.OK Then
            ' Get the name selected in the dialog.
            customImage.file = OpenFileDialogForImg.FileName
            customImage.name = OpenFileDialogForImg.SafeFileName

            ' Image.FromFile keeps the chosen file locked for as long as this Image is alive.
            PictureBoxCustomImage.Image = Image.FromFile(customImage.file)
            Dim tempSize As Drawing.Size = PictureBoxCustomImage.Image.Size
            LabelImageInfos.Text = tempSize.ToString

            ' For example, a 1920x1080 image sets the width to 1920 and the height to 1080. A
            ' value outside a NumericUpDown's Minimum and Maximum raises
            ' ArgumentOutOfRangeException.
            FormMain.NumericScreenw.Value = tempSize.Width
            FormMain.NumericScreenH.Value = tempSize.Height
            FormMain.CheckBoxLockScreenSize.Checked = True

        Else

        End If

    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        ' Cancel does not undo the size, lock or bkGroundStyle changes already made to FormMain.
        Me.Dispose()
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
            customImage.required = "001154"
            customImage.folder = "background_images/"
            ' If no image was loaded, this assigns Nothing. Otherwise both picture boxes share the
            ' same Image object.
            FormMain.PictureBoxBkGrnd6.Image = PictureBoxCustomImage.Image

            ' backImgObj refers to the picture box itself, so later changes to PictureBoxBkGrnd6
            ' show through it.
            FormMain.backImgObj = FormMain.PictureBoxBkGrnd6

            Me.dispose
    End Sub
End Class
