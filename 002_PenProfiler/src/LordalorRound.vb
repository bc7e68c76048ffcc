''' <summary>
''' Follows hover and press states through its background image and raises Click only for a release
''' inside its 34 by 34 pixel area.
''' </summary>
Public Class LordalorRound
    Public Event Click As EventHandler

    Private Sub LordalorRound_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        Me.BackgroundImage = My.Resources.quanorex_small_button_X_click
    End Sub

    Private Sub LordalorRound_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseEnter
        Me.BackgroundImage = My.Resources.quanorex_small_button_X_down
    End Sub

    Private Sub LordalorRound_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseLeave
        Me.BackgroundImage = My.Resources.quanorex_small_button_X
    End Sub

    Private Sub LordalorRound_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        If e.Y < 0 Or e.Y > 33 Then Return
        If e.X < 0 Or e.X > 33 Then Return
        Me.BackgroundImage = My.Resources.quanorex_small_button_X
        ' Handlers receive Me as sender and Nothing as the event arguments, so they should
        ' identify the button by sender rather than by e.
        RaiseEvent Click(Me, Nothing)
    End Sub

End Class
