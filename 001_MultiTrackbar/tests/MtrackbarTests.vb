Imports MultiTrackbar

Public Class MtrackbarTests

    <Fact>
    Public Sub ResizeAfterLoadKeepsTheShares()
        ' The bar sits on a shown form so its handle and layout exist before the markers are
        ' moved.
        Using form As New Form(), bar As New Mtrackbar()
            form.Controls.Add(bar)
            form.Show()
            ' P2 is set before P1, and the assertions then expect gaps 1 and 3 above zero and gap
            ' 4 at zero.
            bar.Controls("P2").Left = 200
            bar.Controls("P1").Left = 100
            Dim before() As Integer = {bar.Gap1, bar.Gap2, bar.Gap3, bar.Gap4}
            Assert.True(before(0) > 0 And before(2) > 0)
            Assert.Equal(0, before(3))
            ' Doubles the travel, so each marker's distance from its rest position doubles exactly.
            bar.Width = 2 * bar.Width - 2 * bar.NiddleMarginLeft - 3 * bar.Controls("P1").Width
            Assert.Equal(before, New Integer() {bar.Gap1, bar.Gap2, bar.Gap3, bar.Gap4})
        End Using
    End Sub

End Class
