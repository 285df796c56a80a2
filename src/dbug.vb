''' <summary>
''' Debug window that disposes itself on the first key or mouse-button press, whether on the form or
''' on its RTB control.
''' </summary>
Public Class dbug

    Private Sub dbug_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        Me.Dispose()
    End Sub

    Private Sub dbug_MouseDown(sender As Object, e As MouseEventArgs) Handles MyBase.MouseDown
        Me.Dispose()
    End Sub

    Private Sub RTB_KeyDown(sender As Object, e As KeyEventArgs) Handles RTB.KeyDown
        Me.Dispose()
    End Sub

    Private Sub RTB_MouseDown(sender As Object, e As MouseEventArgs) Handles RTB.MouseDown
        Me.Dispose()
    End Sub

End Class
