''' <summary>
''' Draws a three-part graphical button (an arrow picture, a text panel and a right-hand end cap)
''' from a per-type set of bitmaps and raises Click when the mouse is released over it. Property
''' setters raise private events, and handlers on the same object react to them: one swaps the
''' images for the button type, one rotates the arrows, and one recomputes the layout. Mouse
''' handlers on the control and on every child swap in the down, clicked or up images, so the parts
''' change together. Enabled shadows the base property and is tracked in a field that every mouse
''' handler checks first. Any width change, including the one the layout makes itself, runs the
''' layout again through SizeChanged.
''' </summary>
Public Class LordalorButton

    Public Event Click As EventHandler

    ''' <summary>
    ''' Private events that the control raises and handles on itself, so each setter only signals
    ''' and one handler does the work.
    ''' </summary>
    Private Event ArrowDirectionChanged()
    Private Event ButtonTypeChanged()
    Private Event UpdateLayoutEvent()

    ''' <summary>
    ''' Holds one image set per LordalorButtonType, indexed by the enum value; filled in the
    ''' constructor.
    ''' </summary>
    Private images() As LordalorButtonImages
    Private _enabled As Boolean = True
    Private _buttonType As LordalorButtonType
    Private _arrowDirection As ArrowDirectionMode = ArrowDirectionMode.Right
    Private _arrowVisible As Boolean
    Private _checked As Boolean = False
    Private _minWidth As Integer
    Private _minWidthEnabled As Boolean = False
    ''' <summary>
    ''' Arrow direction before the last change; the rotation handler uses it to work out how many
    ''' quarter turns to apply.
    ''' </summary>
    Private _prevArrowDirection As ArrowDirectionMode = ArrowDirectionMode.Right


    Public Event TextChanged As EventHandler(Of EventArgs)

    Public Property MinWidthEnabled() As Boolean
        Get
            Return _minWidthEnabled
        End Get
        Set(ByVal Value As Boolean)
            _minWidthEnabled = Value
            ' Asks for a relayout even when the value is unchanged.
            RaiseEvent UpdateLayoutEvent()
        End Set
    End Property

    Public Overloads Property Font() As Font
        Get
            Return Label1.Font
        End Get
        Set(ByVal Value As Font)
            ' Reference comparison, so assigning a different Font object with equal settings still
            ' updates both fonts and triggers a relayout.
            If Not Value Is Label1.Font Then
                MyBase.Font = Value
                Label1.Font = Value
                RaiseEvent UpdateLayoutEvent()
            End If
        End Set
    End Property


    Public Property MinimumWidth() As Integer
        Get
            Return _minWidth
        End Get
        Set(ByVal Value As Integer)
            ' The stored minimum only affects layout while MinWidthEnabled is on, so the relayout
            ' is skipped otherwise.
            _minWidth = Value
            If _minWidthEnabled Then
                RaiseEvent UpdateLayoutEvent()
            End If
        End Set
    End Property


    Public Property Checked() As Boolean
        Get
            Return _checked
        End Get
        Set(ByVal Value As Boolean)
            If Not _checked = Value Then
                _checked = Value
                ' Checking replaces the type's UpLabelImg in the image set, so hover-leave and
                ' re-enable also show the checked label; unchecking puts back the default up label
                ' for that type.
                If _checked Then
                    images(_buttonType).UpLabelImg = My.Resources.quanorex_labelchecked_up_round2
                Else
                    images(_buttonType).UpLabelImg = If(_buttonType = LordalorButtonType.DefaultType, My.Resources.quanorex_label_up_round2, My.Resources.quanorex_up_label_toolbar)
                End If
                Panel1.BackgroundImage = images(_buttonType).UpLabelImg
                Refresh()
            End If
        End Set
    End Property


    Public Property ArrowVisible() As Boolean
        Get
            Return _arrowVisible
        End Get
        Set(ByVal Value As Boolean)
            If Not Value = _arrowVisible Then
                _arrowVisible = Value
                RaiseEvent UpdateLayoutEvent()
            End If
        End Set
    End Property


    <System.ComponentModel.DefaultValue(ArrowDirectionMode.Right), _
    System.ComponentModel.Description("Direzione della freccia."), _
    System.ComponentModel.Browsable(True)> _
    Public Property ArrowDirection() As ArrowDirectionMode
        Get
            Return _arrowDirection
        End Get

        Set(ByVal value As ArrowDirectionMode)
            If (value <> _arrowDirection) Then
                _prevArrowDirection = _arrowDirection
                _arrowDirection = value
                ' The handler works from the stored previous direction, so the previous direction
                ' must be saved before the new one is written.
                RaiseEvent ArrowDirectionChanged()
            End If
        End Set
    End Property

    Private Sub Handler_ArrowDirectionChangedEvent() Handles Me.ArrowDirectionChanged
        ' Number of clockwise quarter turns taken modulo 4; for example, going from enum value 3
        ' to 1 gives -2, corrected to 2 turns.
        Dim factor As Integer = _arrowDirection - _prevArrowDirection
        Dim i As Integer
        If factor < 0 Then factor += 4
        ' Rotates the bitmaps in place in every image set, including the sets for types not in
        ' use, so all arrow images keep facing the same way.
        For Each img As LordalorButtonImages In images
            For i = 1 To factor
                img.UpArrowImg.RotateFlip(RotateFlipType.Rotate90FlipNone)
                img.DownArrowImg.RotateFlip(RotateFlipType.Rotate90FlipNone)
                img.DisabledArrowImg.RotateFlip(RotateFlipType.Rotate90FlipNone)
                img.ClickedArrowImg.RotateFlip(RotateFlipType.Rotate90FlipNone)
            Next
        Next
    End Sub

    Private Sub Handles_ButtonTypeChangedEvent() Handles Me.ButtonTypeChanged
        ' Picks the up or disabled images for the new type according to the tracked enabled state.
        PictureBox1.Image = If(_enabled, images(_buttonType).UpArrowImg, images(_buttonType).DisabledArrowImg)
        Panel1.BackgroundImage = If(_enabled, images(_buttonType).UpLabelImg, images(_buttonType).DisabledLabelImg)
        PictureBox2.Image = If(_enabled, images(_buttonType).UpLabelRightImg, images(_buttonType).DisabledLabelRightImg)
    End Sub

    Public Property ButtonType() As LordalorButtonType
        Get
            Return _buttonType
        End Get
        Set(ByVal value As LordalorButtonType)
            If value <> _buttonType Then
                _buttonType = value
                ' Toolbar buttons get a red background and DefaultType a white one; any other
                ' value keeps the current BackColor.
                Select Case (_buttonType)
                    Case LordalorButtonType.DefaultType
                        BackColor = Color.White
                    Case LordalorButtonType.Toolbar
                        BackColor = Color.FromArgb(230, 54, 44)
                End Select
                ' Images are swapped before the relayout, which then resizes the end cap for the
                ' new type.
                RaiseEvent ButtonTypeChanged()
                RaiseEvent UpdateLayoutEvent()
            End If
        End Set
    End Property

    <System.ComponentModel.DefaultValue("")> _
    Public Property Text() As String
        Get
            Return Label1.Text
        End Get
        Set(ByVal Value As String)
            ' Raises layout and TextChanged only on a real change, so setting the same text twice
            ' does nothing.
            If Label1.Text <> Value Then
                Label1.Text = Value
                RaiseEvent UpdateLayoutEvent()
                RaiseEvent TextChanged(Me, New EventArgs())
            End If

        End Set
    End Property

    Public Property TextAlign() As ContentAlignment
        Get
            Return Label1.TextAlign
        End Get
        Set(ByVal Value As ContentAlignment)
            Label1.TextAlign = Value
        End Set
    End Property

    ''' <summary>
    ''' Shadows the base Enabled without assigning it, so the base control stays enabled and keeps
    ''' receiving mouse events; each mouse handler checks _enabled instead.
    ''' </summary>
    Public Shadows Property Enabled() As Boolean
        Get
            Return _enabled
        End Get
        Set(ByVal Value As Boolean)
            If _enabled <> Value Then
                _enabled = Value
                Label1.Enabled = Value
                If Not Value Then
                    PictureBox1.Image = images(_buttonType).DisabledArrowImg
                    Panel1.BackgroundImage = images(_buttonType).DisabledLabelImg
                    PictureBox2.Image = images(_buttonType).DisabledLabelRightImg
                Else
                    PictureBox1.Image = images(_buttonType).UpArrowImg
                    Panel1.BackgroundImage = images(_buttonType).UpLabelImg
                    PictureBox2.Image = images(_buttonType).UpLabelRightImg
                    ' Resets the text colour, which a hover may have left red before the control
                    ' was disabled.
                    Label1.ForeColor = Color.White
                    Label1.Refresh()
                End If
            End If
        End Set
    End Property

    Private Sub Label1_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.MouseEnter, PictureBox2.MouseEnter, PictureBox1.MouseEnter, Panel2.MouseEnter, Panel1.MouseEnter, Label1.MouseEnter
        ' Hover look: down images and red text, set while layout is suspended so the three parts
        ' update together.
        If Not _enabled Then Return
        SuspendLayout()
        PictureBox1.Image = images(_buttonType).DownArrowImg
        Panel1.BackgroundImage = images(_buttonType).DownLabelImg
        PictureBox2.Image = images(_buttonType).DownLabelRightImg
        Label1.ForeColor = Color.FromArgb(231, 55, 45)
        ResumeLayout()
    End Sub

    Private Sub Label1_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.MouseLeave, PictureBox2.MouseLeave, PictureBox1.MouseLeave, Panel2.MouseLeave, Panel1.MouseLeave, Label1.MouseLeave
        If Not _enabled Then Return
        SuspendLayout()
        PictureBox1.Image = images(_buttonType).UpArrowImg
        Panel1.BackgroundImage = images(_buttonType).UpLabelImg
        PictureBox2.Image = images(_buttonType).UpLabelRightImg
        Label1.ForeColor = Color.White
        ResumeLayout()
    End Sub


    ''' <summary>
    ''' Reapplies the hover look on every move, which restores it after a mouse up over the button
    ''' has reset the text colour to white.
    ''' </summary>
    Private Sub Label1_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove, PictureBox2.MouseMove, PictureBox1.MouseMove, Panel2.MouseMove, Panel1.MouseMove, Label1.MouseMove
        If Not _enabled Then Return
        SuspendLayout()
        PictureBox1.Image = images(_buttonType).DownArrowImg
        Panel1.BackgroundImage = images(_buttonType).DownLabelImg
        PictureBox2.Image = images(_buttonType).DownLabelRightImg
        Label1.ForeColor = Color.FromArgb(231, 55, 45)
        ResumeLayout()
    End Sub

    ''' <summary>
    ''' Pressed look: clicked images with red text.
    ''' </summary>
    Private Sub Label1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown, PictureBox2.MouseDown, PictureBox1.MouseDown, Panel2.MouseDown, Panel1.MouseDown, Label1.MouseDown
        If Not _enabled Then Return
        SuspendLayout()
        PictureBox1.Image = images(_buttonType).ClickedArrowImg
        Panel1.BackgroundImage = images(_buttonType).ClickedLabelImg
        PictureBox2.Image = images(_buttonType).ClickedLabelRightImg
        Label1.ForeColor = Color.FromArgb(231, 55, 45)
        ResumeLayout()
    End Sub

    Private Sub Label1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp, PictureBox2.MouseUp, PictureBox1.MouseUp, Panel2.MouseUp, Panel1.MouseUp, Label1.MouseUp
        If Not _enabled Then Return
        ' Only the vertical position in the sender's coordinates is tested. A release outside
        ' 1..Height-1 restores the up look and raises no Click.
        If e.Y > 0 And e.Y < Height Then
            PictureBox1.Image = images(_buttonType).DownArrowImg
            Panel1.BackgroundImage = images(_buttonType).DownLabelImg
            PictureBox2.Image = images(_buttonType).DownLabelRightImg
            Label1.ForeColor = Color.White
            ' The MouseEventArgs is passed on as the EventArgs of Click.
            RaiseEvent Click(Me, e)
        Else
            PictureBox1.Image = images(_buttonType).UpArrowImg
            Panel1.BackgroundImage = images(_buttonType).UpLabelImg
            PictureBox2.Image = images(_buttonType).UpLabelRightImg
            Label1.ForeColor = Color.White
        End If
    End Sub


    Public Sub New()
        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        ' The array has indexes 0..1 and is indexed by LordalorButtonType, so that enum must stay
        ' within this range.
        images = New LordalorButtonImages(1) {}
        images(LordalorButtonType.DefaultType) = New LordalorButtonImages(My.Resources.quanorex_arrow_up_round2, My.Resources.quanorex_arrow_down_round2, My.Resources.quanorex_arrow_up_round2_disabled, My.Resources.quanorex_arrow_down_round2, My.Resources.quanorex_label_up_round2, _
            My.Resources.quanorex_label_down_round2, My.Resources.quanorex_label_up_round2_disabled, My.Resources.quanorex_label_down_round2, My.Resources.quanorex_labelright_up_round2, My.Resources.quanorex_labelright_down_round2, _
            My.Resources.quanorex_labelright_up_round2_disabled, My.Resources.quanorex_labelright_down_round2)
        ' Toolbar buttons have no right end cap images; the layout gives PictureBox2 zero width
        ' for that type.
        images(LordalorButtonType.Toolbar) = New LordalorButtonImages(My.Resources.quanorex_up_arrow_toolbar, My.Resources.quanorex_down_arrow_toolbar, My.Resources.quanorex_up_arrow_toolbar, My.Resources.quanorex_down_arrow_toolbar, My.Resources.quanorex_up_label_toolbar, _
            My.Resources.quanorex_down_label_toolbar, My.Resources.quanorex_up_label_toolbar, My.Resources.quanorex_down_label_toolbar, Nothing, Nothing, _
            Nothing, Nothing)
        ' Fields are set directly rather than through the properties, so none of the private
        ' events fire during construction.
        _arrowVisible = True
        _buttonType = LordalorButtonType.DefaultType
        _checked = False
        _enabled = True
        PictureBox1.Image = images(_buttonType).UpArrowImg
        Panel1.BackgroundImage = images(_buttonType).UpLabelImg
        ' The minimum width starts at the designer width of the whole control.
        _minWidth = Me.Width
        ' With scaling off, the layout's pixel ratios are applied to the control's actual size.
        Me.AutoScaleMode = Windows.Forms.AutoScaleMode.None
        Label1.AutoSize = False
    End Sub

    ''' <summary>
    ''' Every size change reruns the layout, including the width change the layout itself makes.
    ''' </summary>
    Private Sub LordalorButton_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        Handler_UpdateLayout()
    End Sub

    Private Sub AdjustLabelWidth()
        Dim width As Integer = 0
        ' The panel is 10 pixels wider than the label's preferred text width; for example, text
        ' preferring 50 gives a 60 pixel panel.
        width = Label1.PreferredSize.Width + 10
        ' With the minimum enabled, text preferring 40 and a minimum of 80 gives 80 + 10 = 90.
        If _minWidthEnabled And Label1.PreferredSize.Width < _minWidth Then
            width = _minWidth + 10
        End If
        Panel1.Width = width
    End Sub

    Private Sub Handler_UpdateLayout() Handles Me.UpdateLayoutEvent
        Dim panel1Width, controlWidth As Integer
        Panel2.SuspendLayout()
        ' All parts take the full control height; arrow and end cap widths then scale from it.
        PictureBox1.Height = Size.Height
        PictureBox2.Height = Size.Height
        Panel1.Height = Height
        If _buttonType = LordalorButtonType.DefaultType Then
            ' End cap is 8/33 of the height, so a 33 pixel high button gets an 8 pixel cap.
            PictureBox2.Width = CType(Size.Height * 8 / 33, Integer)
        Else
            PictureBox2.Width = 0
        End If
        If _arrowVisible Then
            ' Arrow is 38/33 of the height, so a 33 pixel high button gets a 38 pixel arrow.
            PictureBox1.Width = CType(Size.Height * 38 / 33, Integer)
        Else
            PictureBox1.Width = 0
        End If
        AdjustLabelWidth()
        panel1Width = Panel1.Width
        If _arrowVisible Then
            ' The panel overlaps the arrow by one pixel; with height 33 and a 60 pixel panel the
            ' total is 60 + 38 - 1 + 8 = 105.
            controlWidth = panel1Width + PictureBox1.Width - 1 + PictureBox2.Width
            Panel1.Location = New Point(PictureBox1.Width - 1, 0)
        Else
            controlWidth = panel1Width + 0 + PictureBox2.Width
            Panel1.Location = New Point(0, 0)
        End If
        ' The end cap sits right after the panel, at 37 + 60 = 97 in the example above.
        PictureBox2.Location = New Drawing.Point(Panel1.Location.X + Panel1.Width, 0)
        ' Setting Width raises SizeChanged and reruns this method; the second pass computes the
        ' same width, so this check ends the recursion.
        If Not Width = controlWidth Then
            Width = controlWidth
        End If

        Panel2.ResumeLayout(False)
    End Sub


End Class
