Imports MultiTrackbar

Public Class Mtrackbar6Tests

    ''' <summary>
    ''' Sum of the six shares, which the assertions below expect to stay at or under 100.
    ''' </summary>
    Private Shared Function Total(ByVal bar As Mtrackbar6) As Integer
        Return bar.Gap1 + bar.Gap2 + bar.Gap3 + bar.Gap4 + bar.Gap5 + bar.Gap6
    End Function

    ''' <summary>
    ''' Moving the left margin to 200 pushes P2..P5 right; moving it back leaves them there.
    ''' </summary>
    Private Shared Function SpreadBar() As Mtrackbar6
        Dim bar As New Mtrackbar6()
        bar.NiddleMarginLeft = 200
        bar.NiddleMarginLeft = 4
        Return bar
    End Function

    <Fact>
    Public Sub Gap2SetterMovesP1AndScrollingCarriesTheShare()
        Using bar As Mtrackbar6 = SpreadBar()
            Assert.True(bar.Gap2 > 40)
            Dim reported As Integer = -1
            ' The handler records the second gap each time Scrolling is raised, so the value the
            ' event carried can be compared with the property afterward.
            AddHandler bar.Scrolling, Sub(s, g1, g2, g3, g4, g5, g6) reported = g2
            bar.Gap2 = 30
            ' The set value may land up to 2 below the request, so a range is checked instead of
            ' exact equality.
            Assert.InRange(bar.Gap2, 28, 30)
            Assert.Equal(bar.Gap2, reported)
            Assert.True(bar.Gap1 > 0)
        End Using
    End Sub

    <Fact>
    Public Sub ResizeKeepsTheShares()
        Using bar As Mtrackbar6 = SpreadBar()
            bar.Gap2 = 30
            Dim before() As Integer = {bar.Gap1, bar.Gap2, bar.Gap3, bar.Gap4, bar.Gap5, bar.Gap6}
            Assert.True(before(0) > 0)
            ' Doubles the travel, so each marker's distance from its rest position doubles exactly.
            bar.Width = 2 * bar.Width - 2 * bar.NiddleMarginLeft - 5 * bar.Controls("P1").Width
            ' The arrays are compared element by element, so all six shares must come through the
            ' resize unchanged.
            Assert.Equal(before, New Integer() {bar.Gap1, bar.Gap2, bar.Gap3, bar.Gap4, bar.Gap5, bar.Gap6})
        End Using
    End Sub

    <Fact>
    Public Sub SharesNeverTotalAbove100()
        Using bar As Mtrackbar6 = SpreadBar()
            Assert.InRange(Total(bar), 95, 100)
            bar.Gap6 = 10
            Assert.InRange(bar.Gap6, 8, 10)
            Assert.InRange(Total(bar), 95, 100)
            ' One share is set to 0 and a neighbouring one raised, so only the upper bound of the
            ' total is asserted.
            bar.Gap4 = 0
            bar.Gap3 = 5
            Assert.True(Total(bar) <= 100)
            ' A wide left margin moves the markers again, and the total must still not pass 100.
            bar.NiddleMarginLeft = 300
            Assert.True(Total(bar) <= 100)
        End Using
    End Sub

End Class
