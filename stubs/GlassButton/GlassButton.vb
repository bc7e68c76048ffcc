' Stands in for the third-party glass button control (Glass.GlassButton), which no package registry
' serves: a Button that paints itself as a glass button with an outer and an inner border and a shine.

''' <summary>
''' A button drawn as glass: its BackColor with a lighter upper half and the ShineColor over it, inside
''' an OuterBorderColor and an InnerBorderColor border, with its Image and Text on top. The glass is
''' lighter while the mouse is over it and darker while it is pressed.
''' </summary>
Public Class GlassButton
    Inherits Button

    Private _innerBorderColor As Color = Color.Black
    Private _outerBorderColor As Color = Color.White
    Private _shineColor As Color = Color.White
    Private _hovered As Boolean
    Private _pressed As Boolean

    Public Sub New()
        SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
    End Sub

    Public Property InnerBorderColor() As Color
        Get
            Return _innerBorderColor
        End Get
        Set(ByVal value As Color)
            _innerBorderColor = value
            Invalidate()
        End Set
    End Property

    Public Property OuterBorderColor() As Color
        Get
            Return _outerBorderColor
        End Get
        Set(ByVal value As Color)
            _outerBorderColor = value
            Invalidate()
        End Set
    End Property

    Public Property ShineColor() As Color
        Get
            Return _shineColor
        End Get
        Set(ByVal value As Color)
            _shineColor = value
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
        _hovered = True
        Invalidate()
        MyBase.OnMouseEnter(e)
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
        _hovered = False
        _pressed = False
        Invalidate()
        MyBase.OnMouseLeave(e)
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        If e.Button = MouseButtons.Left Then
            _pressed = True
            Invalidate()
        End If
        MyBase.OnMouseDown(e)
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        _pressed = False
        Invalidate()
        MyBase.OnMouseUp(e)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim g As Graphics = e.Graphics
        ' The corners show the first opaque background behind the button.
        Dim back As Control = Parent
        Do While back IsNot Nothing AndAlso back.BackColor.A < 255
            back = back.Parent
        Loop
        g.Clear(If(back Is Nothing, SystemColors.Control, back.BackColor))
        g.SmoothingMode = SmoothingMode.AntiAlias
        Dim outer As New Rectangle(0, 0, Width - 1, Height - 1)
        Dim inner As Rectangle = Rectangle.Inflate(outer, -1, -1)
        Dim radius As Integer = Math.Max(2, Math.Min(Width, Height) \ 6)

        ' The glass: the base colour, lighter over the upper half, and the shine over that.
        Dim glass As Color = BackColor
        If _pressed Then
            glass = ControlPaint.Dark(glass, 0.1F)
        ElseIf _hovered Then
            glass = ControlPaint.Light(glass, 0.3F)
        End If
        Using path As GraphicsPath = RoundRect(inner, radius)
            Using b As New SolidBrush(glass)
                g.FillPath(b, path)
            End Using
            Dim upper As New Rectangle(inner.X, inner.Y, inner.Width, Math.Max(1, inner.Height \ 2))
            Using b As New LinearGradientBrush(New Rectangle(upper.X, upper.Y - 1, upper.Width, upper.Height + 2), Color.FromArgb(150, Color.White), Color.FromArgb(30, Color.White), LinearGradientMode.Vertical)
                Dim old As Region = g.Clip
                g.SetClip(path, CombineMode.Intersect)
                g.FillRectangle(b, upper)
                If ShineColor.A > 0 Then
                    Using shine As New LinearGradientBrush(New Rectangle(upper.X, upper.Y - 1, upper.Width, upper.Height + 2), Color.FromArgb(ShineColor.A \ 2, ShineColor), Color.FromArgb(0, ShineColor), LinearGradientMode.Vertical)
                        g.FillEllipse(shine, upper.X - upper.Width \ 4, upper.Y - upper.Height \ 2, upper.Width * 3 \ 2, upper.Height * 3 \ 2)
                    End Using
                End If
                g.Clip = old
            End Using
        End Using

        ' The borders.
        If InnerBorderColor.A > 0 Then
            Using path As GraphicsPath = RoundRect(Rectangle.Inflate(outer, -1, -1), radius)
                Using p As New Pen(InnerBorderColor)
                    g.DrawPath(p, path)
                End Using
            End Using
        End If
        If OuterBorderColor.A > 0 Then
            Using path As GraphicsPath = RoundRect(outer, radius)
                Using p As New Pen(OuterBorderColor)
                    g.DrawPath(p, path)
                End Using
            End Using
        End If

        ' The image and the text.
        g.SmoothingMode = SmoothingMode.Default
        Dim content As Rectangle = Rectangle.Inflate(outer, -2, -2)
        If Image IsNot Nothing Then
            Dim place As Rectangle = Align(content, Image.Size, ImageAlign)
            If Enabled Then
                g.DrawImage(Image, place)
            Else
                ControlPaint.DrawImageDisabled(g, Image, place.X, place.Y, glass)
            End If
        End If
        If Text.Length > 0 Then
            Dim flags As TextFormatFlags = TextFlags(TextAlign) Or TextFormatFlags.WordBreak
            If AutoEllipsis Then flags = flags Or TextFormatFlags.EndEllipsis
            TextRenderer.DrawText(g, Text, Font, content, If(Enabled, ForeColor, SystemColors.GrayText), flags)
        End If
    End Sub

    Private Shared Function RoundRect(ByVal r As Rectangle, ByVal radius As Integer) As GraphicsPath
        Dim path As New GraphicsPath()
        Dim d As Integer = Math.Min(radius * 2, Math.Min(r.Width, r.Height))
        If d < 2 Then
            path.AddRectangle(r)
            Return path
        End If
        path.AddArc(r.X, r.Y, d, d, 180, 90)
        path.AddArc(r.Right - d, r.Y, d, d, 270, 90)
        path.AddArc(r.Right - d, r.Bottom - d, d, d, 0, 90)
        path.AddArc(r.X, r.Bottom - d, d, d, 90, 90)
        path.CloseFigure()
        Return path
    End Function

    Private Shared Function Align(ByVal area As Rectangle, ByVal s As Size, ByVal a As ContentAlignment) As Rectangle
        Dim x As Integer = area.X
        Dim y As Integer = area.Y
        If (a And (ContentAlignment.TopCenter Or ContentAlignment.MiddleCenter Or ContentAlignment.BottomCenter)) <> 0 Then
            x += (area.Width - s.Width) \ 2
        ElseIf (a And (ContentAlignment.TopRight Or ContentAlignment.MiddleRight Or ContentAlignment.BottomRight)) <> 0 Then
            x += area.Width - s.Width
        End If
        If (a And (ContentAlignment.MiddleLeft Or ContentAlignment.MiddleCenter Or ContentAlignment.MiddleRight)) <> 0 Then
            y += (area.Height - s.Height) \ 2
        ElseIf (a And (ContentAlignment.BottomLeft Or ContentAlignment.BottomCenter Or ContentAlignment.BottomRight)) <> 0 Then
            y += area.Height - s.Height
        End If
        Return New Rectangle(x, y, s.Width, s.Height)
    End Function

    Private Shared Function TextFlags(ByVal a As ContentAlignment) As TextFormatFlags
        Dim flags As TextFormatFlags = TextFormatFlags.Left
        If (a And (ContentAlignment.TopCenter Or ContentAlignment.MiddleCenter Or ContentAlignment.BottomCenter)) <> 0 Then
            flags = TextFormatFlags.HorizontalCenter
        ElseIf (a And (ContentAlignment.TopRight Or ContentAlignment.MiddleRight Or ContentAlignment.BottomRight)) <> 0 Then
            flags = TextFormatFlags.Right
        End If
        If (a And (ContentAlignment.MiddleLeft Or ContentAlignment.MiddleCenter Or ContentAlignment.MiddleRight)) <> 0 Then
            flags = flags Or TextFormatFlags.VerticalCenter
        ElseIf (a And (ContentAlignment.BottomLeft Or ContentAlignment.BottomCenter Or ContentAlignment.BottomRight)) <> 0 Then
            flags = flags Or TextFormatFlags.Bottom
        End If
        Return flags
    End Function

End Class
