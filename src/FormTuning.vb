''' <summary>
''' Changing either frequency recomputes LabelResult; the menu item adds that result to both pitch
''' fields of FormMain.
''' </summary>
Public Class FormTuning
    Private Sub FormTuning_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If French Then
            LabelInfo.Text = "Cet outil permet de merger 2 samplesets ayant differents tunings" & vbCrLf & "Il calcule la correction de frequence requise par le sampleset 1 pour s'accorder avec le sampleset 2"
            LabelCorrection.Text = "Correction à ajouter"
        End If
        ' If several language flags are set, the later block's text wins; if none is set, the
        ' designer texts remain.
        If English Then
            LabelInfo.Text = "This tool will help you to merge 2 samplesets having different tunings" & vbCrLf & "It computes the pitch correction requested for the sampleset 1 to be tuned like the sampleset 2"
            LabelCorrection.Text = "Correction to add"
        End If
        If structures.Italian Then
            LabelInfo.Text = "Questo strumento ti aiuterà a unire 2 sampleset con accordature diverse" & vbCrLf & "Calcola la correzione del tono richiesta per il sampleset 1 da accordare come il sampleset 2"
            LabelCorrection.Text = "Correzione da aggiungere"
        End If


    End Sub

    Private Sub NumericUpDown1_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown1.ValueChanged
        computePitch()
    End Sub

    ''' <summary>
    ''' Counts steps of centCoeff from the lower frequency up to the higher one, rounded up. For
    ''' example, 392 to 440 Hz gives 200.
    ''' </summary>
    Private Sub computePitch()
        Dim p1 = NumericUpDown1.Value
        Dim p2 = NumericUpDown2.Value
        Dim centCoeff As Double = 1.0005777895065548R
        Dim cents As Integer = 0

        ' A zero p2 would never grow, so the second loop would never end.
        If p2 = 0 Then Exit Sub
        LabelResult.Text = cents.ToString

        If p1 < p2 Then
            Do
                p1 = CDec(p1 * centCoeff)
                cents += 1
            Loop Until p1 >= p2
            LabelResult.Text = cents.ToString
        End If

        ' The first loop changed p1, so both values are read again. Only one branch can run; with
        ' equal values neither runs and LabelResult shows 0. A higher sampleset 1 gives a negative
        ' correction, which lowers it.
        p1 = NumericUpDown1.Value
        p2 = NumericUpDown2.Value
        If p1 > p2 Then
            Do
                p2 = CDec(p2 * centCoeff)
                cents += 1
            Loop Until p2 >= p1
            LabelResult.Text = (-cents).ToString
        End If

    End Sub

    Private Sub NumericUpDown2_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown2.ValueChanged
        computePitch()
    End Sub

    ''' <summary>
    ''' Each click adds the result again.
    ''' </summary>
    Private Sub Menu_ResultInDetune36And96_Click(sender As Object, e As EventArgs) Handles Menu_ResultInDetune36And96.Click
        ' on écrit dans les champs de la window  principale
        FormMain.TextBoxPitch96.Text = CStr(Val(FormMain.TextBoxPitch96.Text) + Val(LabelResult.Text))
        FormMain.TextBoxPitch36.Text = CStr(Val(FormMain.TextBoxPitch36.Text) + Val(LabelResult.Text))
        Me.Close()
    End Sub

    Private Sub Menu_tuningClose_Click(sender As Object, e As EventArgs) Handles Menu_tuningClose.Click
        Me.Close()
    End Sub
End Class
