''' <summary>
''' Shows editable ODF text in a rich text box, with save, undo and a keyword search. Save runs
''' FormMain.Save_the_ODF, then copies the box's text into FormMain.ODF_Buffer, which undo reads
''' back. A radio button picks the search term. The find button's caption also holds the search
''' state: it moves from a fresh search to stepping through later matches, and back again. The
''' fields carry the term and positions between clicks, and each match found is set in bold red
''' Verdana 12.
''' </summary>
Public Class FormODF
    ''' <summary>
    ''' The term comes from the checked radio button's caption.
    ''' </summary>
    Dim searchedText As String
    Dim searchPoint As Integer
    Dim startPoint As Integer
    ''' <summary>
    ''' Position of the match now shown, or -1; the next step resumes just after it.
    ''' </summary>
    Dim memoPoint As Integer


    Private Sub Button_Save_ODF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Save_ODF.Click
        FormMain.Save_the_ODF()
        ' Only the plain text is stored, so the red bold highlighting is not kept.
        FormMain.ODF_Buffer = Me.RTB.Text
        ' Hide keeps the form instance and its contents, unlike the menu's Close.
        Me.Hide()
    End Sub

    Private Sub ButtonUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUndo.Click
        ' Discards every edit made since the buffer was last written, highlighting included.
        Me.RTB.Text = FormMain.ODF_Buffer
    End Sub

    Private Sub RadioFind_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioFindCoupler.CheckedChanged, _
    RadioFindDivision.CheckedChanged, RadioFindPage.CheckedChanged, RadioFindRank.CheckedChanged, RadioFindRequired.CheckedChanged, RadioFindStop.CheckedChanged, _
    RadioFindStopRank.CheckedChanged, RadioFindTremulant.CheckedChanged, RadioFindEnclosure.CheckedChanged, RadioFindLabel.CheckedChanged, RadioFindKbd.CheckedChanged, _
    RadioFindGeneral.CheckedChanged, RadioFindCtrl.CheckedChanged
        Dim radio As RadioButton = CType(sender, RadioButton)
        searchedText = radio.Text
        ' The label radio's caption differs from the tag in the ODF text, so the tag is used
        ' instead.
        If searchedText = "<Label>" Then
            searchedText = "<customdisplaylabel>"
        End If
        ' A new term resets the caption to the search word, so the next click scans from the
        ' start.
        If French Then
            Me.ButtonFind.Text = "CHERCHER"
        End If
        If English Then
            Me.ButtonFind.Text = "SEARCH"
        End If
        If Italian Then
            Me.ButtonFind.Text = "RICERCARE"
        End If
    End Sub

    Private Sub FormODF_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Checking this radio raises CheckedChanged, which sets the first search term.
        Me.RadioFindDivision.Checked = True
        If French Then
            Me.Menu_CODF_Box.Text = "Fichiers"
            Me.Menu_Close_CODF_window.Text = "Fermer cette fenetre"
            Me.ButtonFind.Text = "CHERCHER"
            Me.ButtonUndo.Text = "Annuler toutes les modifications"
        End If
        If English Then
            Me.Menu_CODF_Box.Text = "Files"
            Me.Menu_Close_CODF_window.Text = "Close this window"
            Me.ButtonFind.Text = "SEARCH"
            Me.ButtonUndo.Text = "Cancel all modifications"
        End If
        If Italian Then
            Me.Menu_CODF_Box.Text = "File"
            Me.Menu_Close_CODF_window.Text = "Chiudere questa finestra"
            Me.ButtonFind.Text = "RICERCARE"
            Me.ButtonUndo.Text = "Annullare le modifiche"
        End If

    End Sub

    Private Sub ButtonFind_Click(sender As System.Object, e As System.EventArgs) Handles ButtonFind.Click
        ' Any of the three search captions means a fresh search; any other caption means a next
        ' step.
        If Me.ButtonFind.Text = "CHERCHER" Or Me.ButtonFind.Text = "RICERCARE" Or Me.ButtonFind.Text = "SEARCH" Then
            startPoint = 0
            ' The search starts at position 0, so a header at the very start of the text is found,
            ' and an empty text is searched too. Find returns -1 when nothing matches, and the
            ' selection then keeps its look.
            searchPoint = Me.RTB.Find(searchedText, startPoint, RichTextBoxFinds.None)
            If searchPoint >= 0 Then
                ' Find has selected the match, so the font and colour go onto the matched text.
                Me.RTB.SelectionFont = New Font("Verdana", 12, FontStyle.Bold)
                Me.RTB.SelectionColor = Color.Red
            End If
            Me.RTB.ScrollToCaret()
            memoPoint = searchPoint
            startPoint = searchPoint + 1
            ' This look-ahead moves the selection, so the selection start is put back to memoPoint
            ' below. With matches at 10 and 50, the first Find gives 10 and this one gives 50. The
            ' caption then becomes NEXT, and the selection returns to 10.
            searchPoint = Me.RTB.Find(searchedText, startPoint, RichTextBoxFinds.None)
            If searchPoint > 0 Then
                If French Then Me.ButtonFind.Text = "SUIVANT"
                If English Then Me.ButtonFind.Text = "NEXT"
                If Italian Then Me.ButtonFind.Text = "PROSSIMO"
            End If
            If memoPoint >= 0 Then
                Me.RTB.SelectionStart = memoPoint
                Me.RTB.ScrollToCaret()
            End If
        Else
            startPoint = memoPoint + 1
            ' A memoPoint of -1 (no match) gives a startPoint of 0, so no further search is made.
            ' Past the last match the button goes back to a fresh search.
            If startPoint > 0 Then
                ' Continuing the example, startPoint 11 finds 50, which is highlighted and kept in
                ' memoPoint. The next click searches from 51, gets -1 and restores the search
                ' caption.
                searchPoint = Me.RTB.Find(searchedText, startPoint, RichTextBoxFinds.None)
                Me.RTB.SelectionFont = New Font("Verdana", 12, FontStyle.Bold)
                Me.RTB.SelectionColor = Color.Red
                Me.RTB.ScrollToCaret()
                memoPoint = searchPoint
                If searchPoint < 0 Then
                    If French Then Me.ButtonFind.Text = "CHERCHER"
                    If English Then Me.ButtonFind.Text = "SEARCH"
                    If Italian Then Me.ButtonFind.Text = "RICERCARE"
                End If
            End If
        End If

    End Sub

    Private Sub ButtonNext_Click(sender As System.Object, e As System.EventArgs)
        ' A -1 result is clamped to 0 below, which gives a startPoint of 1. That fails the test,
        ' so no further search is made.
        startPoint = searchPoint + 1
        If startPoint > 1 Then
            searchPoint = Me.RTB.Find(searchedText, startPoint, RichTextBoxFinds.None)
            Me.RTB.SelectionFont = New Font("Verdana", 12, FontStyle.Bold)
            Me.RTB.SelectionColor = Color.Red
            Me.RTB.ScrollToCaret()
            If searchPoint < 0 Then searchPoint = 0
        End If
    End Sub

    Private Sub Menu_Close_CODF_window_Click(sender As System.Object, e As System.EventArgs) Handles Menu_Close_CODF_window.Click
        ' Closes without copying the text into FormMain.ODF_Buffer.
        Me.Close()
    End Sub
End Class
