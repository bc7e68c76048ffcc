''' <summary>
''' A user control that shows a results table as a ListView, with an embedded LinkLabel in column 1
''' of every row and, for rows whose third field is not "STANDARD", an embedded image button in
''' column 9. Column headings are separate Label controls laid over the table. OnResize first
''' recomputes column widths through ResizeListView, then centres each label over its column with
''' ArrangeHeaderLabel and GetColumnXLocation; a label whose text changes is recentred on its own.
''' The Enabled and UsbButtonEnabled setters push their flags into the rows already present, and Add
''' reads the same fields so later rows match. OnPaintBackground draws light vertical separators at
''' the column boundaries.
''' </summary>
Public Class CloResultsTable
    ''' <summary>
    ''' Read by Add when creating buttons and by the hover handlers, so the hover image only
    ''' replaces the enabled image.
    ''' </summary>
    Private _usbButtonEnabled As Boolean = True
    Private _enabled As Boolean = True
    ''' <summary>
    ''' Set only at the end of the constructor, so any OnResize raised before that point, such as
    ''' during InitializeComponent, skips the column and label layout.
    ''' </summary>
    Private _controlLoaded As Boolean = False
    ''' <summary>
    ''' Decides whether Add creates buttons at all and whether ResizeListView gives column 9 a width
    ''' or zero.
    ''' </summary>
    Private _usbButtonVisible As Boolean = True
    ''' <summary>
    ''' Column indices used both for the embedded controls and for the blank subitems that Add
    ''' leaves under them.
    ''' </summary>
    Friend Const PRODUCT_CODE_CONTROL_INDEX As Integer = 1
    ''' <summary>
    ''' Add bolds SubItems(REPORT_CONTROL_INDEX - 1), which is column 7 because SubItems(0) is the
    ''' item text itself.
    ''' </summary>
    Friend Const REPORT_CONTROL_INDEX As Integer = 8
    Friend Const USB_BUTTON_CONTROL_INDEX As Integer = 9

    ''' <summary>
    ''' Shadows the base Enabled, so the user control itself is not disabled; instead every row's
    ''' link label and button take the flag.
    ''' </summary>
    Public Shadows Property Enabled() As Boolean
        Get
            Return _enabled
        End Get
        Set(ByVal Value As Boolean)
            _enabled = Value
            ' Going through the property also swaps each button's image between the normal and
            ' disabled bitmaps.
            UsbButtonEnabled = _enabled
            For Idx As Integer = 0 To ListView1.Items.Count - 1
                ' Lookups take the column first and the row second; Add gives every row a link
                ' label in column 1.
                ListView1.GetEmbeddedControl(PRODUCT_CODE_CONTROL_INDEX, Idx).Enabled = _enabled
            Next
        End Set
    End Property

    <System.ComponentModel.DefaultValue(True)> _
     Public Property UsbButtonVisible() As Boolean
        Get
            Return _usbButtonVisible
        End Get
        Set(ByVal Value As Boolean)
            _usbButtonVisible = Value
            ' Skips the label work while Label7 or Label10 is Nothing, as it is before
            ' InitializeComponent creates them.
            If (Not Label7 Is Nothing) And (Not Label10 Is Nothing) Then
                Label7.Visible = _usbButtonVisible
                Label10.Visible = _usbButtonVisible
                ' Reruns the layout so column 9 is set to 10% of the width or to zero and the
                ' headings are recentred. Rows already added keep or lack their buttons as they
                ' were.
                OnResize(EventArgs.Empty)
                Refresh()
            End If
        End Set
    End Property

    Public Property UsbButtonEnabled() As Boolean
        Get
            Return _usbButtonEnabled
        End Get
        Set(ByVal Value As Boolean)
            _usbButtonEnabled = Value
            For i As Integer = 0 To ListView1.Items.Count - 1
                Dim embUsbBtn As Button = ListView1.GetEmbeddedControl(USB_BUTTON_CONTROL_INDEX, i)
                ' Rows that got no button in Add (buttons hidden, or third field "STANDARD") are
                ' skipped when no control is found.
                If embUsbBtn Is Nothing Then Continue For
                embUsbBtn.Enabled = Value
                ' The image follows the button's own Enabled state just assigned, the same choice
                ' Add makes for new buttons.
                If embUsbBtn.Enabled Then
                    embUsbBtn.BackgroundImage = My.Resources.quanorex_usb
                Else
                    embUsbBtn.BackgroundImage = My.Resources.quanorex_usb_disabled
                End If
                embUsbBtn.Refresh()
            Next
        End Set
    End Property

    ''' <summary>
    ''' Each LabelNTxt passes through to a heading label; setting it raises HeaderLabel_TextChanged,
    ''' which recentres that label over its column.
    ''' </summary>
    Public Property Label1Txt() As String
        Get
            Return Label1.Text
        End Get
        Set(ByVal Value As String)
            Label1.Text = Value
        End Set
    End Property

    Public Property Label2Txt() As String
        Get
            Return Label2.Text
        End Get
        Set(ByVal Value As String)
            Label2.Text = Value
        End Set
    End Property

    Public Property Label3Txt() As String
        Get
            Return Label3.Text
        End Get
        Set(ByVal Value As String)
            Label3.Text = Value
        End Set
    End Property

    Public Property Label5Txt() As String
        Get
            Return Label5.Text
        End Get
        Set(ByVal Value As String)
            Label5.Text = Value
        End Set
    End Property

    Public Property Label6Txt() As String
        Get
            Return Label6.Text
        End Get
        Set(ByVal Value As String)
            Label6.Text = Value
        End Set
    End Property

    Public Property Label7Txt() As String
        Get
            Return Label7.Text
        End Get
        Set(ByVal Value As String)
            Label7.Text = Value
        End Set
    End Property

    Public Property Label8Txt() As String
        Get
            Return Label8.Text
        End Get
        Set(ByVal Value As String)
            Label8.Text = Value
        End Set
    End Property

    Public Property Label9Txt() As String
        Get
            Return Label9.Text
        End Get
        Set(ByVal Value As String)
            Label9.Text = Value
        End Set
    End Property

    Public Property Label10Txt() As String
        Get
            Return Label10.Text
        End Get
        Set(ByVal Value As String)
            Label10.Text = Value
        End Set
    End Property

    Public Property Label11Txt() As String
        Get
            Return Label11.Text
        End Get
        Set(ByVal Value As String)
            Label11.Text = Value
        End Set
    End Property

    Public Property Label12Txt() As String
        Get
            Return Label12.Text
        End Get
        Set(ByVal Value As String)
            Label12.Text = Value
        End Set
    End Property

    Public Sub Clear()
        ' Embedded controls are looked up by row index, so they must be removed before Items.Clear
        ' drops the rows.
        For i As Integer = 0 To ListView1.Items.Count - 1
            ListView1.RemoveEmbeddedControl(ListView1.GetEmbeddedControl(PRODUCT_CODE_CONTROL_INDEX, i))
            ListView1.RemoveEmbeddedControl(ListView1.GetEmbeddedControl(USB_BUTTON_CONTROL_INDEX, i))
        Next
        ListView1.Items.Clear()
    End Sub

    ''' <summary>
    ''' RowIndex is the zero-based row in the order rows were added by Add.
    ''' </summary>
    Public Function GetUsbButtonControl(ByVal RowIndex As Integer) As Button
        Return ListView1.GetEmbeddedControl(USB_BUTTON_CONTROL_INDEX, RowIndex)
    End Function
    Public Function GetProductCodeLinkLabel(ByVal RowIndex As Integer) As LinkLabel
        Return ListView1.GetEmbeddedControl(PRODUCT_CODE_CONTROL_INDEX, RowIndex)
    End Function
    Public ReadOnly Property Count() As Integer
        Get
            Return ListView1.Items.Count
        End Get
    End Property

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        <Security.Permissions.SecurityPermission(Security.Permissions.SecurityAction.LinkDemand, flags:=Security.Permissions.SecurityPermissionFlag.UnmanagedCode)> _
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' Removes one bit from the window style the base class would create; all other style
            ' flags pass through unchanged.
            cp.Style = cp.Style And Not &H2000000
            Return cp
        End Get
    End Property

    Private Sub ListView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Focus()
    End Sub

    Public Sub Add(ByVal labels() As String)
        ' Exactly one field per column is required. The message reads, in Italian, that the item
        ' has a wrong number of fields.
        If labels.Length <> ListView1.Columns.Count Then Throw New Exception("Item non corretto: inserito un numero di campi non corretto.")
        Dim item As New ListViewItem
        Dim embUsbBtn As New Button()
        Dim embConfig As New LinkLabel()
        ' Example with 10 fields: the row becomes labels(0), "", labels(2) through labels(8), "",
        ' because columns 1 and 9 are covered by embedded controls.
        item.Text = labels(0)
        For i = 1 To labels.Length - 1
            If i <> USB_BUTTON_CONTROL_INDEX And i <> PRODUCT_CODE_CONTROL_INDEX Then
                item.SubItems.Add(labels(i))
            Else
                item.SubItems.Add("")
            End If
        Next
        item.UseItemStyleForSubItems = False
        ' UseItemStyleForSubItems is turned off first, otherwise this font on column 7 would be
        ' ignored.
        item.SubItems(REPORT_CONTROL_INDEX - 1).Font = New Font(ListView1.Font, FontStyle.Bold)
        ListView1.Items.Add(item)

        embConfig.AutoSize = False
        ' The link label is sized to the measured text of field 1 instead of auto-sizing, so it
        ' can be centred in the cell.
        embConfig.Size = TextRenderer.MeasureText(labels(1), ListView1.Font)
        embConfig.Text = labels(1)
        embConfig.ForeColor = Drawing.Color.Blue
        embConfig.LinkColor = Drawing.Color.Blue
        embConfig.Font = ListView1.Font
        embConfig.BackColor = Color.Transparent
        embConfig.BorderStyle = BorderStyle.None
        embConfig.TextAlign = ContentAlignment.MiddleCenter
        ListView1.AddEmbeddedControl(embConfig, PRODUCT_CODE_CONTROL_INDEX, ListView1.Items.Count - 1, DockStyle.None, ContentAlignment.MiddleCenter)

        ' Field 2 decides whether the row gets a button; a row added while buttons are hidden
        ' never gets one later.
        If _usbButtonVisible And labels(2) <> "STANDARD" Then
            embUsbBtn = New Button
            embUsbBtn.FlatStyle = FlatStyle.Flat
            embUsbBtn.BackgroundImageLayout = ImageLayout.Stretch
            embUsbBtn.FlatAppearance.BorderSize = 0

            embUsbBtn.Text = ""
            embUsbBtn.BackColor = Color.White
            ' Square button 4 px smaller than the row height; the item is added to the list above
            ' so its Bounds are already available here.
            embUsbBtn.Size = New Size(item.Bounds.Height - 4, item.Bounds.Height - 4)
            embUsbBtn.Enabled = _usbButtonEnabled

            ListView1.AddEmbeddedControl(embUsbBtn, USB_BUTTON_CONTROL_INDEX, ListView1.Items.Count - 1, DockStyle.None, ContentAlignment.MiddleCenter)
            If _usbButtonEnabled Then
                embUsbBtn.BackgroundImage = My.Resources.quanorex_usb
            Else
                embUsbBtn.BackgroundImage = My.Resources.quanorex_usb_disabled
            End If
            ' Hover handlers are attached only to buttons created here and only change the image
            ' while buttons are enabled.
            AddHandler embUsbBtn.MouseEnter, AddressOf EmbeddedUsbButton_MouseEnter
            AddHandler embUsbBtn.MouseLeave, AddressOf EmbeddedUsbButton_MouseLeave
        End If
    End Sub

    Private Sub EmbeddedUsbButton_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        ' With buttons disabled the disabled image is kept on hover.
        If _usbButtonEnabled Then
            Dim embUsbBtn As Button = sender
            embUsbBtn.BackgroundImage = My.Resources.quanorex_usb_hover
        End If
    End Sub

    Private Sub EmbeddedUsbButton_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        If _usbButtonEnabled Then
            Dim embUsbBtn As Button = sender
            embUsbBtn.BackgroundImage = My.Resources.quanorex_usb
        End If
    End Sub

    ''' <summary>
    ''' Forwards focus from the inner list to the user control.
    ''' </summary>
    Private Sub ListView_Focus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.GotFocus
        Me.Focus()
    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        MyBase.OnResize(e)
        ' Width or height of zero means nothing to lay out, so only the repaint runs.
        If _controlLoaded AndAlso (Me.Width <> 0 And Me.Height <> 0) Then
            ResizeListView(ListView1)
            ListView1.Refresh()
            ' Each heading label is placed over its column in order; Label7 and Label10 both sit
            ' over column 9, which is also the pair UsbButtonVisible shows or hides.
            ArrangeHeaderLabel(0, ListView1.Columns.Item(0).Width, Label1)
            ArrangeHeaderLabel(1, ListView1.Columns.Item(1).Width, Label2)
            ArrangeHeaderLabel(2, ListView1.Columns.Item(2).Width, Label3)
            ArrangeHeaderLabel(3, ListView1.Columns.Item(3).Width, Label8)
            ArrangeHeaderLabel(4, ListView1.Columns.Item(4).Width, Label12)
            ArrangeHeaderLabel(5, ListView1.Columns.Item(5).Width, Label9)
            ArrangeHeaderLabel(6, ListView1.Columns.Item(6).Width, Label11)
            ArrangeHeaderLabel(7, ListView1.Columns.Item(7).Width, Label5)
            ArrangeHeaderLabel(8, ListView1.Columns.Item(8).Width, Label6)
            ArrangeHeaderLabel(9, ListView1.Columns.Item(9).Width, Label7)
            ArrangeHeaderLabel(9, ListView1.Columns.Item(9).Width, Label10)
        End If
        Me.Refresh()
    End Sub

    Private Sub HeaderLabel_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
            Label10.TextChanged, Label9.TextChanged, Label8.TextChanged, Label7.TextChanged, _
            Label6.TextChanged, Label5.TextChanged, Label3.TextChanged, Label2.TextChanged, Label12.TextChanged, Label11.TextChanged, _
            Label1.TextChanged
        ' The mapping below uses column indices 0 to 9, so it runs only when exactly ten columns
        ' exist.
        If ListView1.Columns.Count <> 10 Then Exit Sub
        Dim label As Label = sender
        ' Same label-to-column pairing as in OnResize.
        If label.Equals(Label1) Then
            ArrangeHeaderLabel(0, ListView1.Columns.Item(0).Width, Label1)
        ElseIf label.Equals(Label2) Then
            ArrangeHeaderLabel(1, ListView1.Columns.Item(1).Width, Label2)
        ElseIf label.Equals(Label3) Then
            ArrangeHeaderLabel(2, ListView1.Columns.Item(2).Width, Label3)
        ElseIf label.Equals(Label8) Then
            ArrangeHeaderLabel(3, ListView1.Columns.Item(3).Width, Label8)
        ElseIf label.Equals(Label12) Then
            ArrangeHeaderLabel(4, ListView1.Columns.Item(4).Width, Label12)
        ElseIf label.Equals(Label9) Then
            ArrangeHeaderLabel(5, ListView1.Columns.Item(5).Width, Label9)
        ElseIf label.Equals(Label11) Then
            ArrangeHeaderLabel(6, ListView1.Columns.Item(6).Width, Label11)
        ElseIf label.Equals(Label5) Then
            ArrangeHeaderLabel(7, ListView1.Columns.Item(7).Width, Label5)
        ElseIf label.Equals(Label6) Then
            ArrangeHeaderLabel(8, ListView1.Columns.Item(8).Width, Label6)
        ElseIf label.Equals(Label7) Then
            ArrangeHeaderLabel(9, ListView1.Columns.Item(9).Width, Label7)
        ElseIf label.Equals(Label10) Then
            ArrangeHeaderLabel(9, ListView1.Columns.Item(9).Width, Label10)
        End If
    End Sub

    ''' <summary>
    ''' Bitmap kept between paints; each paint disposes the previous one and draws a new one at the
    ''' current size.
    ''' </summary>
    Private img As Bitmap
    Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
        MyBase.OnPaintBackground(e)
        If (Me.Width <> 0 And Me.Height <> 0) Then
            If Not img Is Nothing Then img.Dispose()
            img = New Bitmap(Me.Width, Me.Height, Drawing.Imaging.PixelFormat.Format32bppPArgb)
            Using g As Graphics = Graphics.FromImage(img), linePen As New Pen(Color.FromArgb(240, 240, 240))
                ' Starts at column 1 so a line is drawn at the left edge of every column but the
                ' first, from Label1's top down to the bottom of the control.
                For Col As Integer = 1 To ListView1.Columns.Count - 1
                    Dim SPoint As New Point(GetColumnXLocation(Col), Label1.Location.Y)
                    Dim EPoint As New Point(GetColumnXLocation(Col), Me.Height)
                    g.DrawLine(linePen, SPoint, EPoint)
                Next
            End Using
            e.Graphics.DrawImage(img, 0, 0)
        End If
    End Sub

    Public Sub New()
        ' E' necessaria per la finestra di progettazione.
        InitializeComponent()
        ' Double buffering and ResizeRedraw make the whole control repaint on resize, so the
        ' separators follow the new column edges.
        Me.DoubleBuffered = True
        Me.ResizeRedraw = True
        _controlLoaded = True
        Size = Size
    End Sub

    Private Sub ArrangeHeaderLabel(ByVal colIndex As Integer, ByVal colWidth As Integer, ByVal l As Label)
        Dim xPos As Integer
        Using g As Graphics = CreateGraphics()
            ' Lines are split on carriage return, and the widest one determines the centring.
            Dim str() As String = l.Text.Split(Chr(13))
            Dim i As Integer
            Dim maxStrWidth As Double = 0
            For i = 0 To str.Length - 1
                Dim strWidth As Integer = g.MeasureString(str(i), l.Font).Width
                If strWidth > maxStrWidth Then maxStrWidth = strWidth
            Next
            ' Assigning the Double result to an Integer rounds to the nearest even value on a .5
            ' tie, so 29.5 becomes 30.
            xPos = ((colWidth - Math.Ceiling(maxStrWidth)) / 2) + 1
        End Using
        xPos += GetColumnXLocation(colIndex)
        l.Location = New Point(xPos, l.Location.Y)
    End Sub
    ''' <summary>
    ''' Returns the left edge of a column as the sum of the widths of all columns before it; column
    ''' 0 gives 0 and column 3 gives the widths of columns 0, 1 and 2.
    ''' </summary>
    Private Function GetColumnXLocation(ByVal colIndex As Int32) As Int32
        Dim x As Integer = 0
        colIndex -= 1
        If (colIndex <> -1) Then
            For i As Integer = 0 To colIndex And Not (colIndex = -1)
                x += ListView1.Columns.Item(i).Width
            Next
        End If
        Return x
    End Function

    ''' <summary>
    ''' Columns 1 to 8 each get 10% of the list width, column 9 gets 10% or zero, and column 0 takes
    ''' whatever is left. Example width 500: with buttons visible, nine columns of 50 leave 50 for
    ''' column 0; with them hidden, column 0 gets 100.
    ''' </summary>
    Private Sub ResizeListView(ByVal lv As ListView)
        If _usbButtonVisible Then
            lv.Columns.Item(9).Width = CInt(Math.Round(Convert.ToDouble(lv.Width * 10) / 100))
            lv.Columns.Item(8).Width = CInt(Math.Round(Convert.ToDouble(lv.Width * 10) / 100))
        Else
            lv.Columns.Item(9).Width = 0
            lv.Columns.Item(8).Width = CInt(Math.Round(Convert.ToDouble(lv.Width * 10) / 100))
        End If
        lv.Columns.Item(7).Width = CInt(Math.Round(Convert.ToDouble(lv.Width * 10) / 100))
        lv.Columns.Item(6).Width = CInt(Math.Round(Convert.ToDouble(lv.Width * 10) / 100))
        lv.Columns.Item(5).Width = CInt(Math.Round(Convert.ToDouble(lv.Width * 10) / 100))
        lv.Columns.Item(4).Width = CInt(Math.Round(Convert.ToDouble(lv.Width * 10) / 100))
        lv.Columns.Item(3).Width = CInt(Math.Round(Convert.ToDouble(lv.Width * 10) / 100))
        lv.Columns.Item(2).Width = CInt(Math.Round(Convert.ToDouble(lv.Width * 10) / 100))
        lv.Columns.Item(1).Width = CInt(Math.Round(Convert.ToDouble(lv.Width * 10) / 100))
        ' Starts at zero and sums the widths just set for columns 1 onward.
        Dim w As Integer
        Dim i As Integer
        For i = 1 To lv.Columns.Count - 1
            w += lv.Columns.Item(i).Width
        Next
        lv.Columns.Item(0).Width = lv.Width - w
    End Sub

    ''' <summary>
    ''' Sets the column widths once on load; heading labels are placed by the next OnResize or text
    ''' change.
    ''' </summary>
    Private Sub CloResultsTable_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ResizeListView(ListView1)
    End Sub
End Class
