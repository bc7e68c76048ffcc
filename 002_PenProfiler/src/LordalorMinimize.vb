''' <summary>
''' Tracks the mouse by swapping its background image and raises its own Click when released over
''' itself.
''' </summary>
Public Class LordalorMinimize
    Public Event Click As EventHandler

    Private Sub LordalorMinimize_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        Me.BackgroundImage = My.Resources.quanorex_small_button_minimize_clicked
    End Sub

    Private Sub LordalorMinimize_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseEnter
        Me.BackgroundImage = My.Resources.quanorex_small_button_minimize_down
    End Sub

    Private Sub LordalorMinimize_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseLeave
        Me.BackgroundImage = My.Resources.quanorex_small_button_minimize
    End Sub

    Private Sub LordalorMinimize_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        ' A drag that ends outside 0 to 33 on either axis cancels the click: the early return
        ' skips both the image reset and the event.
        If e.Y < 0 Or e.Y > 33 Then Return
        If e.X < 0 Or e.X > 33 Then Return
        Me.BackgroundImage = My.Resources.quanorex_small_button_minimize
        ' The event carries Nothing as its EventArgs, so handlers must not read e.
        RaiseEvent Click(Me, Nothing)
    End Sub

End Class
