''' <summary>
''' Lets the user pick a sample set folder and fills FormCreatePat's package fields from its
''' installation package definition XML, and separately lets the user pick a rank folder into
''' TextBox_iFolder. The folder's last six characters become the package ID and form the definition
''' file name inside that folder. The file is read line by line, copying single-line Name,
''' ShortName, SupplierName, PackageSupplierID and PackageVersion tags into text boxes until a line
''' starting with "&lt;/_G". Both routines configure and show the same
''' FormMain.FolderBrowserSampleSet.
''' </summary>
Module Create_inifile

    Sub browse_samplesets()
        'Initialisation sampleset
        FormCreatePat.TextBox_iPackageID.Text = ""
        FormCreatePat.TextBox_iName.Text = ""
        FormCreatePat.TextBox_iShortName.Text = ""
        FormCreatePat.TextBox_iSupplierName.Text = ""
        FormCreatePat.TextBox_iSupplierID.Text = ""
        FormCreatePat.TextBox_iVersion.Text = ""

        FormMain.FolderBrowserSampleSet.SelectedPath = "d:/hauptwerk/"
        FormMain.FolderBrowserSampleSet.Description = "Select a folder having a name like 000001 to 899999"
        FormMain.FolderBrowserSampleSet.ShowNewFolderButton = False
        ' The dialog result is not checked, so after a cancel SelectedPath keeps the preset path
        ' and the lookup proceeds with it.
        FormMain.FolderBrowserSampleSet.ShowDialog()

        Dim H_DummyA As String = ""
        Dim H_DummyB As String = ""

        Dim HT3_path_filename_full, code6_id As String

        HT3_path_filename_full = FormMain.FolderBrowserSampleSet.SelectedPath
        ' Example: folder D:\hauptwerk\000123 gives code6_id 000123 and file
        ' D:\hauptwerk\000123\packageID000123.InstallationPackageDefinition.Hauptwerk.xml.
        code6_id = Right(HT3_path_filename_full, 6)
        HT3_path_filename_full = (HT3_path_filename_full & "\packageID" & code6_id & ".InstallationPackageDefinition.Hauptwerk.xml")
        If My.Computer.FileSystem.FileExists(HT3_path_filename_full) Then
            FormCreatePat.TextBox_iPackageID.Text = code6_id
            FormCreatePat.TextBox_iSampleSet.Text = code6_id
        Else
            ' Without the definition file, reading is skipped and the cleared fields stay empty.
            GoTo HT3_suite
        End If
        ' File number 1 is fixed, so no other file may be open under that number here.
        FileOpen(1, HT3_path_filename_full, OpenMode.Input)
        Do Until EOF(1)
            H_DummyA = LineInput(1)
            H_DummyB = Microsoft.VisualBasic.Left(H_DummyA, 1)
            ' Strips leading characters below a space, such as tabs; spaces are kept, and the
            ' length test stops the loop on an empty line.
            While H_DummyB < " " And Len(H_DummyA) > 0
                If Len(H_DummyA) > 0 Then H_DummyA = Microsoft.VisualBasic.Right(H_DummyA, Len(H_DummyA) - 1)
                H_DummyB = Microsoft.VisualBasic.Left(H_DummyA, 1)
            End While
            ' Each tag must open and close on one line: "<Name>Organ</Name>" loses 6 characters in
            ' front and 7 at the end, leaving "Organ". A tag not closed on its line is skipped.
            If Left(H_DummyA, 6) = "<Name>" And Right(H_DummyA, 7) = "</Name>" Then
                H_DummyB = Right(H_DummyA, Len(H_DummyA) - 6)
                H_DummyB = Left(H_DummyB, Len(H_DummyB) - 7)
                FormCreatePat.TextBox_iName.Text = H_DummyB
            End If
            If Left(H_DummyA, 11) = "<ShortName>" And Right(H_DummyA, 12) = "</ShortName>" Then
                H_DummyB = Right(H_DummyA, Len(H_DummyA) - 11)
                H_DummyB = Left(H_DummyB, Len(H_DummyB) - 12)
                FormCreatePat.TextBox_iShortName.Text = H_DummyB
            End If
            If Left(H_DummyA, 14) = "<SupplierName>" And Right(H_DummyA, 15) = "</SupplierName>" Then
                H_DummyB = Right(H_DummyA, Len(H_DummyA) - 14)
                H_DummyB = Left(H_DummyB, Len(H_DummyB) - 15)
                FormCreatePat.TextBox_iSupplierName.Text = H_DummyB
            End If
            If Left(H_DummyA, 19) = "<PackageSupplierID>" And Right(H_DummyA, 20) = "</PackageSupplierID>" Then
                H_DummyB = Right(H_DummyA, Len(H_DummyA) - 19)
                H_DummyB = Left(H_DummyB, Len(H_DummyB) - 20)
                FormCreatePat.TextBox_iSupplierID.Text = H_DummyB
            End If
            If Left(H_DummyA, 16) = "<PackageVersion>" And Right(H_DummyA, 17) = "</PackageVersion>" Then
                H_DummyB = Right(H_DummyA, Len(H_DummyA) - 16)
                H_DummyB = Left(H_DummyB, Len(H_DummyB) - 17)
                FormCreatePat.TextBox_iVersion.Text = H_DummyB
            End If

            ' Closes the file and returns here, without reaching HT3_suite.
            If Left(H_DummyA, 4) = "</_G" Then
                FileClose(1)
                Exit Sub
            End If
        Loop

        FileClose(1)
HT3_suite:
        FormMain.FolderBrowserSampleSet.Dispose()
    End Sub

    Sub browse_ranks()
        FormMain.FolderBrowserSampleSet.SelectedPath = "d:/hauptwerk/"
        FormMain.FolderBrowserSampleSet.Description = "Select a rank"
        FormMain.FolderBrowserSampleSet.ShowNewFolderButton = False
        FormMain.FolderBrowserSampleSet.ShowDialog()

        Dim HT3_path_search_rank As String = FormMain.FolderBrowserSampleSet.SelectedPath
        ' The chosen path goes into the form unchanged.
        FormCreatePat.TextBox_iFolder.Text = HT3_path_search_rank
    End Sub

End Module
