Namespace Global.CForms

    ''' <summary>
    ''' A ListView that hosts controls in its cells. Each embedded control is kept on its cell (column,
    ''' row) as the list is scrolled, resized or its columns change, and is hidden while its row is
    ''' out of view.
    ''' </summary>
    Public Class CListView
        Inherits ListView

        Private Class EmbeddedControl
            Public Control As Control
            Public Column As Integer
            Public Row As Integer
            Public Dock As DockStyle
            Public Alignment As ContentAlignment
        End Class

        Private ReadOnly _embedded As New List(Of EmbeddedControl)

        ''' <summary>
        ''' Puts c on the cell (col, row): with DockStyle.Fill it fills the cell, Top/Bottom/Left/Right
        ''' dock it to that side, and with None it keeps its size, placed by align.
        ''' </summary>
        Public Sub AddEmbeddedControl(ByVal c As Control, ByVal col As Integer, ByVal row As Integer, ByVal dock As DockStyle, ByVal align As ContentAlignment)
            _embedded.Add(New EmbeddedControl With {.Control = c, .Column = col, .Row = row, .Dock = dock, .Alignment = align})
            PlaceEmbeddedControls()
        End Sub

        ''' <summary>
        ''' Takes c out of the list; a control that is not embedded is ignored.
        ''' </summary>
        Public Sub RemoveEmbeddedControl(ByVal c As Control)
            For i As Integer = _embedded.Count - 1 To 0 Step -1
                If _embedded(i).Control Is c Then
                    _embedded.RemoveAt(i)
                    Controls.Remove(c)
                End If
            Next
        End Sub

        ''' <summary>
        ''' The control on the cell (col, row), or Nothing.
        ''' </summary>
        Public Function GetEmbeddedControl(ByVal col As Integer, ByVal row As Integer) As Control
            For Each ec As EmbeddedControl In _embedded
                If ec.Column = col AndAlso ec.Row = row Then Return ec.Control
            Next
            Return Nothing
        End Function

        ''' <summary>
        ''' The row c is embedded in, or -1.
        ''' </summary>
        Public Function FindEmbeddedControlRowIndex(ByVal c As Control) As Integer
            For Each ec As EmbeddedControl In _embedded
                If ec.Control Is c Then Return ec.Row
            Next
            Return -1
        End Function

        Private Sub PlaceEmbeddedControls()
            ' While the list is hidden its controls read as hidden too, so setting them shown again
            ' on every idle would never end; they are placed once the list is shown.
            If _embedded.Count = 0 OrElse View <> View.Details OrElse Not Visible Then Return
            Dim top As ListViewItem = TopItem
            For Each ec As EmbeddedControl In _embedded
                If ec.Row >= Items.Count OrElse ec.Column >= Columns.Count Then
                    ec.Control.Visible = False
                    Continue For
                End If
                Dim rowRect As Rectangle = Items(ec.Row).Bounds
                Dim x As Integer = rowRect.X
                For i As Integer = 0 To ec.Column - 1
                    x += Columns(i).Width
                Next
                Dim cell As New Rectangle(x, rowRect.Y, Columns(ec.Column).Width, rowRect.Height)
                Dim b As Rectangle = ec.Control.Bounds
                Select Case ec.Dock
                    Case DockStyle.Fill
                        b = cell
                    Case DockStyle.Top
                        b = New Rectangle(cell.X, cell.Y, cell.Width, Math.Min(b.Height, cell.Height))
                    Case DockStyle.Bottom
                        b = New Rectangle(cell.X, cell.Bottom - Math.Min(b.Height, cell.Height), cell.Width, Math.Min(b.Height, cell.Height))
                    Case DockStyle.Left
                        b = New Rectangle(cell.X, cell.Y, Math.Min(b.Width, cell.Width), cell.Height)
                    Case DockStyle.Right
                        b = New Rectangle(cell.Right - Math.Min(b.Width, cell.Width), cell.Y, Math.Min(b.Width, cell.Width), cell.Height)
                    Case Else
                        b.Size = New Size(Math.Min(b.Width, cell.Width), Math.Min(b.Height, cell.Height))
                        b.Location = AlignIn(cell, b.Size, ec.Alignment)
                End Select
                If ec.Control.Bounds <> b Then ec.Control.Bounds = b
                ' Under Mono a control added while the list is hidden stays beneath the list's items,
                ' so each control is added once the list is shown.
                If ec.Control.Parent IsNot Me Then Controls.Add(ec.Control)
                ' A row above the first one shown would lie over the header.
                Dim shown As Boolean = top Is Nothing OrElse ec.Row >= top.Index
                If ec.Control.Visible <> shown Then
                    ec.Control.Visible = shown
                    If shown Then ec.Control.BringToFront()
                End If
            Next
        End Sub

        Private Shared Function AlignIn(ByVal cell As Rectangle, ByVal s As Size, ByVal align As ContentAlignment) As Point
            Dim x As Integer = cell.X
            Dim y As Integer = cell.Y
            Select Case align
                Case ContentAlignment.TopCenter, ContentAlignment.MiddleCenter, ContentAlignment.BottomCenter
                    x += (cell.Width - s.Width) \ 2
                Case ContentAlignment.TopRight, ContentAlignment.MiddleRight, ContentAlignment.BottomRight
                    x += cell.Width - s.Width
            End Select
            Select Case align
                Case ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter, ContentAlignment.MiddleRight
                    y += (cell.Height - s.Height) \ 2
                Case ContentAlignment.BottomLeft, ContentAlignment.BottomCenter, ContentAlignment.BottomRight
                    y += cell.Height - s.Height
            End Select
            Return New Point(x, y)
        End Function

        ' Scrolling raises no event of its own, so the controls are set back on their cells whenever
        ' the program has handled its pending messages.
        Private Sub Application_Idle(ByVal sender As Object, ByVal e As EventArgs)
            PlaceEmbeddedControls()
        End Sub

        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            AddHandler Application.Idle, AddressOf Application_Idle
        End Sub

        Protected Overrides Sub OnHandleDestroyed(ByVal e As EventArgs)
            RemoveHandler Application.Idle, AddressOf Application_Idle
            MyBase.OnHandleDestroyed(e)
        End Sub
    End Class

End Namespace
