''' <summary>
''' Builds INI text in iniRTB by appending one "[requiredNN]" section per click, numbered from the
''' shared FormMain.iSetCounter, which advances after each section is written; the other two buttons
''' hand off to Create_inifile browse routines.
''' </summary>
Public Class FormCreatePat

    Private Sub Button_AddThisSet_Click(sender As Object, e As EventArgs) Handles Button_AddThisSet.Click
        ' The "00" format pads to two digits, so a counter of 3 writes "[required03]".
        iniRTB.Text += "[required" + Format(FormMain.iSetCounter, "00") + "]" + vbLf
        iniRTB.Text += "PackageID=" + TextBox_iPackageID.Text + vbLf
        iniRTB.Text += "Name=" + TextBox_iName.Text + vbLf
        iniRTB.Text += "ShortName=" + TextBox_iShortName.Text + vbLf
        iniRTB.Text += "SupplierID=" + TextBox_iSupplierID.Text + vbLf
        iniRTB.Text += "SupplierName=" + TextBox_iSupplierName.Text + vbLf
        iniRTB.Text += "MinimumVersion=" + TextBox_iVersion.Text + vbLf
        iniRTB.Text += vbLf

        ' Incrementing after writing gives the next section the next number.
        FormMain.iSetCounter += 1 'INCREMENT PACKAGE COUNTER

    End Sub

    Private Sub ButtonSelectSampleSet_Click(sender As Object, e As EventArgs) Handles ButtonSelectSampleSet.Click
        Create_inifile.browse_samplesets()
    End Sub

    Private Sub Button_SelectRank_Click(sender As Object, e As EventArgs) Handles Button_SelectRank.Click
        Create_inifile.browse_ranks()
    End Sub

End Class
