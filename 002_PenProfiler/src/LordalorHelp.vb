''' <summary>
''' Swaps its background image to follow the mouse (pressed on down, hover on enter, plain on leave)
''' and raises its own Click on release.
''' </summary>
Public Class LordalorHelp
    Public Event Click As EventHandler

    Private Sub LordalorHelp_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        Me.BackgroundImage = My.Resources.quanorex_small_button_help_clicked
    End Sub

    Private Sub LordalorHelp_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseEnter
        Me.BackgroundImage = My.Resources.quanorex_small_button_help_down
    End Sub

    Private Sub LordalorHelp_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseLeave
        Me.BackgroundImage = My.Resources.quanorex_small_button_help
    End Sub

    Private Sub LordalorHelp_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        ' Both bounds are inclusive, so a release at X = 33 still clicks but X = 34 returns early,
        ' leaving the pressed image and raising nothing.
        If e.Y < 0 Or e.Y > 33 Then Return
        If e.X < 0 Or e.X > 33 Then Return
        Me.BackgroundImage = My.Resources.quanorex_small_button_help
        RaiseEvent Click(Me, Nothing)
    End Sub

End Class
