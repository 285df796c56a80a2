''' <summary>
''' Lets the user view and edit six harmonic-shaping values of one rank in the shared Rank array:
''' third-harmonic gain, wind modulation and tremulant modulation, each in a 36 and a 96 variant.
''' The rank selector's ValueChanged handler copies the chosen rank's values into the six up-down
''' controls, and the validate button writes them back to that same rank. Clicking any value control
''' turns the validate button green to flag pending edits; loading or saving turns it white again.
''' The selector's upper limit comes from FormMain.nbrRankInTheSet and its starting rank from
''' FormMain.activeRank.
''' </summary>
Public Class FormHarmonic
    ''' <summary>
    ''' Rank index that validation writes to; it follows the selector and is not pushed back to
    ''' FormMain.activeRank.
    ''' </summary>
    Public harmoActiveRank As Integer
    Private Sub CloseThisWindowToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CloseThisWindowToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub FormHarmonic_Load(sender As Object, e As EventArgs) Handles Me.Load
        UpDownHarmActRank.Maximum = FormMain.nbrRankInTheSet
        ' With no ranks the value controls are never loaded and harmoActiveRank keeps its default
        ' of 0.
        If FormMain.nbrRankInTheSet = 0 Then Exit Sub
        ' An active rank above the count loads nothing.
        If FormMain.activeRank <= FormMain.nbrRankInTheSet Then
            ' Setting Value raises ValueChanged only when it differs, so the handler that loads the
            ' rank's six values is also called when the selector already shows the active rank.
            UpDownHarmActRank.Value = FormMain.activeRank
            UpDownHarmActRank_ValueChanged(UpDownHarmActRank, EventArgs.Empty)
            harmoActiveRank = FormMain.activeRank
            LabelHarmoActRank.Text = Rank(harmoActiveRank).rankName
        End If
    End Sub

    Private Sub UpDownHarmActRank_ValueChanged(sender As Object, e As EventArgs) Handles UpDownHarmActRank.ValueChanged
        ' Assigning a NumericUpDown Value outside its Minimum and Maximum throws, so each stored
        ' field must fit the range of the control that receives it.
        harmoActiveRank = UpDownHarmActRank.Value
        LabelHarmoActRank.Text = Rank(harmoActiveRank).rankName
        UpDownHarmo36dB.Value = Rank(harmoActiveRank).harmo36dB
        UpDownHarmo96dB.Value = Rank(harmoActiveRank).harmo96dB
        UpDownHarmo36Wind.Value = Rank(harmoActiveRank).harmo36Wind
        UpDownHarmo96Wind.Value = Rank(harmoActiveRank).harmo96Wind
        UpDownHarmo36Trem.Value = Rank(harmoActiveRank).harmo36Trem
        UpDownHarmo96Trem.Value = Rank(harmoActiveRank).harmo96Trem
        ' White because the controls now match the stored rank.
        ButtonHarmoValidate.BackColor = Color.White
    End Sub

    Private Sub ButtonHarmoValidate_Click(sender As Object, e As EventArgs) Handles ButtonHarmoValidate.Click
        ' Edits reach the Rank entry only here; switching ranks before validating reloads the
        ' controls and drops unsaved changes.
        Rank(harmoActiveRank).harmo36dB = UpDownHarmo36dB.Value
        Rank(harmoActiveRank).harmo96dB = UpDownHarmo96dB.Value
        Rank(harmoActiveRank).harmo36Wind = UpDownHarmo36Wind.Value
        Rank(harmoActiveRank).harmo96Wind = UpDownHarmo96Wind.Value
        Rank(harmoActiveRank).harmo36Trem = UpDownHarmo36Trem.Value
        Rank(harmoActiveRank).harmo96Trem = UpDownHarmo96Trem.Value
        ButtonHarmoValidate.BackColor = Color.White
    End Sub

    Private Sub UpDownHarmo36dB_Click(sender As Object, e As EventArgs) Handles UpDownHarmo36dB.Click
        ' Only a click on a value control flags pending edits, and the other five handlers repeat
        ' this.
        ButtonHarmoValidate.BackColor = Color.Green
    End Sub

    Private Sub UpDownHarmo96dB_Click(sender As Object, e As EventArgs) Handles UpDownHarmo96dB.Click
        ButtonHarmoValidate.BackColor = Color.Green
    End Sub

    Private Sub UpDownHarmo36Wind_Click(sender As Object, e As EventArgs) Handles UpDownHarmo36Wind.Click
        ButtonHarmoValidate.BackColor = Color.Green
    End Sub

    Private Sub UpDownHarmo96Wind_Click(sender As Object, e As EventArgs) Handles UpDownHarmo96Wind.Click
        ButtonHarmoValidate.BackColor = Color.Green
    End Sub

    Private Sub UpDownHarmo36Trem_Click(sender As Object, e As EventArgs) Handles UpDownHarmo36Trem.Click
        ButtonHarmoValidate.BackColor = Color.Green
    End Sub

    Private Sub UpDownHarmo96Trem_Click(sender As Object, e As EventArgs) Handles UpDownHarmo96Trem.Click
        ButtonHarmoValidate.BackColor = Color.Green
    End Sub

    Private Sub AboutHarmonicShapingToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutHarmonicShapingToolStripMenuItem.Click
        ' French is a flag set outside this form that picks the message language.
        If French Then
            MsgBox("Le contenu harmonique est modulé en specifiant le gain de l'harmonique 3 d'un tuyau par rapport à celui de la fondamentale et dans quelle proportion il est modulé par le wind model ou un quelconque tremulant.")
        Else
            MsgBox("The harmonic content is modulated by specifying the gain of the pipe's third harmonic relative to that of its fundamental, and how deeply it is modulated by the wind model and any attached tremulants. • .")
        End If
    End Sub
End Class
