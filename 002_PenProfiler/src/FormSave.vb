' Collects either a configuration name, or an hour count followed by a name, depending on the mode
' and the initial SetHours flag. The SetHours setter swaps which controls are visible, so the same
' form serves both steps. In the CLO modes the Ok button first stores the hour value and switches
' to the name view, and a second press closes the dialog with OK. In the standard-profile mode one
' press closes it. Callers read the results through Text and Hours after the dialog returns.
Imports System.Windows.Forms

Public Class FormSave
    Inherits Form

    ''' <summary>
    ''' Setting this flag rebuilds the visible layout. True shows the hour picker and its
    ''' explanatory text. False shows the name box, resizes the form, and focuses and selects the
    ''' name.
    ''' </summary>
    Public Property SetHours() As Boolean
        Get
            Return _setHours
        End Get
        Set(ByVal value As Boolean)
            _setHours = value
            If _setHours Then
                Me.Tfilename.Visible = False
                Me.NumericUpDown1.Visible = True
                Me.RichTextBox1.Visible = True
                Me.Label1.Visible = False
                Me.Label2.Visible = True
                Me.Label3.Visible = True

                Me.NumericUpDown1.Focus()

            Else
                Me.Tfilename.Visible = True
                Me.NumericUpDown1.Visible = False
                Me.RichTextBox1.Visible = False
                Me.Label1.Visible = True
                Me.Label2.Visible = False
                Me.Label3.Visible = False

                Using g As Drawing.Graphics = CreateGraphics()
                    g.Clear(Drawing.Color.White)

                    Me.BackgroundImage = My.Resources.ralroTix_logo_nobar

                End Using
                Me.Height = 330

                Me.cmdOk.Location = New System.Drawing.Point(Me.cmdOk.Location.X, 268)
                ' Setting Label1.Text fires Label1_TextChanged, which recenters the label.
                Me.Label1.Text = LanguageStrings.StrFileConfigurazione(LanguageStrings.CurrentLanguage)
                Me.Tfilename.Focus()

                Me.Tfilename.SelectAll()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes the content of the name box, not the window caption.
    ''' </summary>
    Public Property Text() As String
        Get
            Return Me.Tfilename.Text
        End Get
        Set(ByVal value As String)
            Me.Tfilename.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Stays zero until the hour step is confirmed in cmdOk_Click.
    ''' </summary>
    Public ReadOnly Property Hours() As Integer
        Get
            Return _hours
        End Get
    End Property

    Private mode As ralroTix.UsbPenProfiler.ConfigType = Nothing
    Private _setHours As Boolean
    Private _hours As Integer


    Private Const CONFIG_NAME_MAX_SIZE As Integer = 12 'massima lunghezza del nome della configurazione

    Public Sub New(ByVal mode As ralroTix.UsbPenProfiler.ConfigType, ByVal setHours As Boolean)
        Me.InitializeComponent()

        ' The upper bound is 365 * 24 * 30 - 1 = 262799.
        NumericUpDown1.Maximum = 365 * 24 * 30 - 1
        ' Must exist before Tfilename_TextChanged runs, since that handler calls SetToolTip on it.
        Me.fileNameToolTip = New ToolTip()

        Me.mode = mode

        ' Runs after InitializeComponent because the setter touches the form's controls.
        Me.SetHours = setHours

        Me.cmdOk.Text = "Ok"

        Me.RichTextBox1.BackColor = Color.White
        Me.RichTextBox1.Font = New Font("Arial", 11.25)
        Me.RichTextBox1.Text = LanguageStrings.StrSelectCloHours(LanguageStrings.CurrentLanguage)
        ' The first line gets a larger bold font. The two Find calls then search from the end of
        ' that line for two phrases and bold each match by replacing the selection font.
        Me.RichTextBox1.Select(0, RichTextBox1.Lines(0).Length) 'seleziono la prima riga
        Me.RichTextBox1.SelectionFont = New Font(New Font("Arial", 15.25), FontStyle.Bold) 'metto il font in grassetto
        Me.RichTextBox1.Find(LanguageStrings.StrSelectCloHoursBold1(LanguageStrings.CurrentLanguage), RichTextBox1.Lines(0).Length, RichTextBoxFinds.WholeWord Or RichTextBoxFinds.MatchCase)
        Me.RichTextBox1.SelectionFont = New Font(RichTextBox1.Font, FontStyle.Bold)
        Me.RichTextBox1.Find(LanguageStrings.StrSelectCloHoursBold2(LanguageStrings.CurrentLanguage), RichTextBox1.Lines(0).Length, RichTextBoxFinds.WholeWord Or RichTextBoxFinds.MatchCase)
        Me.RichTextBox1.SelectionFont = New Font(RichTextBox1.Font, FontStyle.Bold)
        Me.Label2.Text = LanguageStrings.StrSelectCloHoursLabel(LanguageStrings.CurrentLanguage)
        Me.Label3.Text = LanguageStrings.StrSelectCloHoursNote(LanguageStrings.CurrentLanguage)

        ' Hooked only after the formatting above, because the handler collapses every selection
        ' and would undo the Select and Find steps.
        AddHandler Me.RichTextBox1.SelectionChanged, AddressOf ReadOnlyRichTextBox_SelectionChanged
    End Sub

    Private Sub Label1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.TextChanged
        ' Centers the label horizontally using its measured text width.
        Me.Label1.Location = New System.Drawing.Point((Me.Size.Width - TextRenderer.MeasureText(Me.Label1.Text, Me.Label1.Font).Width) / 2, Me.Label1.Location.Y)
    End Sub

    Private Sub Label2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label2.TextChanged
        ' diff is the gap between the label's right edge and the picker. For example, picker X 100
        ' and a label ending at 115 give -15, so the picker moves to 125 and shrinks by 25,
        ' leaving a 10-pixel gap.
        Dim diff As Integer = Me.NumericUpDown1.Location.X - (Me.Label2.Location.X + TextRenderer.MeasureText(Label2.Text, Label2.Font).Width)
        If diff < 0 Then
            Me.NumericUpDown1.Location = New System.Drawing.Point(Me.NumericUpDown1.Location.X - diff + 10, Me.NumericUpDown1.Location.Y)
            Me.NumericUpDown1.Width -= 0 - diff + 10
        End If
    End Sub

    Private Sub cmdQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuit.Click
        Me.DialogResult = DialogResult.Abort
    End Sub

    ''' <summary>
    ''' Collapses any selection to zero length and resets its colours, so the text box acts as a
    ''' display the user cannot highlight.
    ''' </summary>
    Private Sub ReadOnlyRichTextBox_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        'rimuove la possibilità di selezionare da parte dell'utente
        Me.RichTextBox1.SelectionColor = Color.Black
        Me.RichTextBox1.SelectionBackColor = Color.White
        Me.RichTextBox1.SelectionLength = 0
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' For a mode that is none of the three checked values, pressing Ok leaves the dialog open.
        If Me.mode = ralroTix.UsbPenProfiler.ConfigType.STANDARD_PROFILE Then
            Me.DialogResult = DialogResult.OK
        ElseIf Me.mode = ralroTix.UsbPenProfiler.ConfigType.CLO Or Me.mode = ralroTix.UsbPenProfiler.ConfigType.PROFILED_CLO Then
            If Me.SetHours Then
                ' Switches to the name view first, keeping the dialog open, then stores the picker
                ' value for the Hours property.
                Me.SetHours = False
                Me._hours = Convert.ToInt32(Me.NumericUpDown1.Value)
            Else
                Me.DialogResult = DialogResult.OK
            End If
        End If
    End Sub

    Private Sub Label3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label3.TextChanged
        ' Centers the label by its preferred width.
        Me.Label3.Location = New System.Drawing.Point((Me.Width - Me.Label3.PreferredWidth) / 2, Me.Label3.Location.Y)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' Paints only the background, then draws a one-pixel black border; Width - 1 and Height -
        ' 1 keep the right and bottom edges inside the form.
        MyBase.OnPaintBackground(e)

        e.Graphics.DrawRectangle(Drawing.Pens.Black, New Drawing.Rectangle(New Drawing.Point(0), New Drawing.Size(Width - 1, Height - 1)))
    End Sub

    Private Sub Tfilename_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tfilename.TextChanged
        Dim invalid As Char() = IO.Path.GetInvalidFileNameChars()

        ' Truncating re-raises TextChanged once with a 12-character text. Select puts the caret at
        ' the end.
        If Me.Tfilename.Text.Length > CONFIG_NAME_MAX_SIZE Then
            Me.Tfilename.Text = Me.Tfilename.Text.Substring(0, CONFIG_NAME_MAX_SIZE)
            Me.Tfilename.Select(CONFIG_NAME_MAX_SIZE, CONFIG_NAME_MAX_SIZE)
        End If

        Dim i As Integer = 0
        ' On the first character found in the invalid file-name set, the tooltip explains the
        ' problem, Ok is disabled and the check stops. Otherwise the tooltip is cleared and Ok is
        ' enabled.
        For i = 0 To Me.Tfilename.Text.Length - 1
            Dim j As Integer = 0
            For j = 0 To invalid.Length - 1
                If Me.Tfilename.Text.Chars(i) = invalid(j) Then
                    Me.fileNameToolTip.SetToolTip(Me.Tfilename, LanguageStrings.StrInvalidFilenamChar(LanguageStrings.CurrentLanguage))
                    Me.cmdOk.Enabled = False
                    Return
                End If
            Next
        Next

        Me.fileNameToolTip.SetToolTip(Me.Tfilename, "")
        Me.cmdOk.Enabled = True
    End Sub

    Private fileNameToolTip As ToolTip
End Class
