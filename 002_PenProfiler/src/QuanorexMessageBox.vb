' Implements a modal message dialog whose visible controls depend on a mode, and whose updates can
' come from worker threads. Each setter checks InvokeRequired and, if needed, calls itself again
' through Invoke, so the real change always runs on the UI thread. Callers set Mode, Header and
' Msg, then show the form with QuanorexShowDialog or MyShowDialog. A worker thread can then update
' the progress bar and close the form with MyClose. Button clicks are read against the current
' _mode. They either store a result for QuanorexShowDialog, set DialogResult, or raise
' ButtonClicked, and each change of the hours spinner raises LedLifeHoursSelected.
Imports System.ComponentModel


Public Class QuanorexMessageBox


#Region "PUBLIC API"

    'PUBLIC MEMBERS (PROPERTIES AND METHODS)
    Public Event ButtonClicked As EventHandler(Of ButtonClickedEventArgs)
    ''' <summary>
    ''' Raised on every ValueChanged of NumericUpDown1, including changes made from code, not only
    ''' when the SetHours mode closes the form.
    ''' </summary>
    Public Event LedLifeHoursSelected As EventHandler(Of LedLifeHoursEventArgs)
    'Thread-safe method to be used by secondary thread for call QuanorexMessageBox.Close()
    Public Sub MyClose()
        ' Invoke is synchronous, so a worker thread calling this waits until Close has run on the
        ' UI thread.
        If (Me.InvokeRequired) Then
            Dim d As New MyCloseCallback(AddressOf Close)
            Me.Invoke(d, New Object() {})
        Else
            Close()
        End If
    End Sub

    'Thread-safe method to be used by secondary thread for set QuanorexMessageBox.ProgressBar1.Value
    Public Sub SetProgressBarValue(ByVal val As Integer)
        If (Me.ProgressBar1.InvokeRequired) Then
            ' Re-entering through Invoke makes the second call take the Else branch on the UI
            ' thread.
            Me.Invoke(New Action(Of Integer)(AddressOf SetProgressBarValue), New Object() {val})
        Else
            ' ProgressBar rejects a value outside Minimum..Maximum with
            ' ArgumentOutOfRangeException.
            ProgressBar1.Value = val
        End If
    End Sub

    Public Sub SetProgressBarStyle(ByVal style As System.Windows.Forms.ProgressBarStyle)
        If ProgressBar1.InvokeRequired Then
            Me.Invoke(New Action(Of System.Windows.Forms.ProgressBarStyle)(AddressOf SetProgressBarStyle), _
                      New Object() {style})
        Else
            ProgressBar1.Style = style
        End If
    End Sub

    Public Sub ProgressBarVisible(ByVal val As Boolean)
        If ProgressBar1.InvokeRequired Then
            Me.Invoke(New Action(Of Boolean)(AddressOf ProgressBarVisible), New Object() {val})
        Else
            ProgressBar1.Visible = val
        End If
    End Sub

    Public Property Mode() As QuanorexDialogMode
        Get
            ' The getter reads the field directly, while the setter marshals through
            ' SetMsgBoxMode.
            Return Me._mode
        End Get
        Set(ByVal value As QuanorexDialogMode)
            SetMsgBoxMode(value)
        End Set
    End Property

    Private Sub SetMsgBoxMode(ByVal dialogMode As QuanorexDialogMode)
        ' Every branch below sets the visibility of all five controls, so switching modes leaves
        ' no control visible from the previous mode.
        If (Me.ProgressBar1.InvokeRequired) Then
            Me.Invoke(New Action(Of QuanorexDialogMode)(AddressOf SetMsgBoxMode), New Object() {dialogMode})
        Else
            ' The mode is stored before the controls change, because button_Clicked relies on
            ' _mode to decide what a click means.
            Me._mode = dialogMode
            If (Me._mode = QuanorexDialogMode.Download) Then
                Me.ProgressBar1.Visible = True
                Me.button1.Visible = False
                Me.button2.Visible = True
                Me.cmdQuit.Visible = False
                Me.NumericUpDown1.Visible = False
            ElseIf (Me._mode = QuanorexDialogMode.UpdateDb) Then
                Me.cmdQuit.Visible = False
                Me.button1.Visible = False
                Me.button2.Visible = False
                Me.ProgressBar1.Visible = True
                Me.NumericUpDown1.Visible = False
            ElseIf (Me._mode = QuanorexDialogMode.WriteOnUsb) Then
                Me.cmdQuit.Visible = False
                Me.button1.Visible = False
                Me.button2.Visible = False
                Me.ProgressBar1.Visible = False
                Me.NumericUpDown1.Visible = False
            ElseIf (Me._mode = QuanorexDialogMode.SimpleDialog) Then
                Me.cmdQuit.Visible = True
                Me.button1.Visible = False
                Me.button2.Visible = False
                Me.ProgressBar1.Visible = False
                Me.NumericUpDown1.Visible = False
            ElseIf (Me._mode = QuanorexDialogMode.SimpleDialogWithoutQuitButton) Then
                Me.cmdQuit.Visible = False
                Me.button1.Visible = False
                Me.button2.Visible = False
                Me.ProgressBar1.Visible = False
                Me.NumericUpDown1.Visible = False
            ElseIf (Me._mode = QuanorexDialogMode.SetHours) Then
                Me.cmdQuit.Visible = False
                Me.button1.Visible = False
                Me.button2.Visible = True
                ' The text stays "Ok" after leaving this mode, and the change fires
                ' EventHandlerButtonTextChanged, which lays the buttons out again.
                Me.button2.Text = "Ok"
                Me.ProgressBar1.Visible = False
                Me.NumericUpDown1.Visible = True
            Else
                ' Reached by every mode not tested above, such as Import, Update and EraseClo,
                ' which show both buttons.
                Me.ProgressBar1.Visible = False
                Me.button1.Visible = True
                Me.button2.Visible = True
                Me.cmdQuit.Visible = False
                Me.NumericUpDown1.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unlike Header and Msg, Button1Text and Button2Text touch the control directly, so they must
    ''' be used on the UI thread.
    ''' </summary>
    Public Property Button1Text() As String
        Get
            Return button1.Text
        End Get
        Set(ByVal value As String)
            button1.Text = value
        End Set
    End Property
    Public Property Button2Text() As String
        Get
            Return button2.Text
        End Get
        Set(ByVal value As String)
            button2.Text = value
        End Set
    End Property
    'Thread-safe method to be used by secondary thread for set HeaderText property
    Public Property Header() As String
        Get
            Return headerLabel.Text
        End Get
        Set(ByVal value As String)
            SetHeader(value)
        End Set
    End Property
    'Thread-safe method to be used by secondary thread for set MsgText property
    Public Property Msg() As String
        Get
            Return msgLabel.Text
        End Get
        Set(ByVal value As String)
            SetMsg(value)
        End Set
    End Property
    'Thread-safe method to be used by secondary thread for refresh form
    Public Shadows Sub Refresh()
        ' Shadows only hides Control.Refresh, so a call made through a base-typed reference skips
        ' this marshalling.
        If (Me.InvokeRequired) Then
            Dim d As New RefreshCallback(AddressOf Refresh)
            Me.Invoke(d, New Object() {})
        Else
            MyBase.Refresh()
        End If
    End Sub

    Public Function GetCmdQuitVisible() As Boolean
        Return cmdQuit.Visible
    End Function

    Public Sub SetCmdQuitVisible(ByVal flag As Boolean)
        If (cmdQuit.InvokeRequired) Then
            Me.Invoke(New Action(Of Boolean)(AddressOf SetCmdQuitVisible), New Object() {flag})
        Else
            cmdQuit.Visible = flag
        End If
    End Sub

    ''' <summary>
    ''' With no InvokeRequired, ShowDialog blocks the caller until the form closes.
    ''' </summary>
    Public Sub MyShowDialog(ByVal ownerWindow As IWin32Window)
        Try
            If (InvokeRequired) Then
                Me.Invoke(New Action(Of IWin32Window)(AddressOf MyShowDialog), New Object() {ownerWindow})
            Else
                ShowDialog(ownerWindow)
            End If
        Catch ex As System.InvalidOperationException
            ' ShowDialog throws InvalidOperationException in cases such as the form already being
            ' visible; the error is shown with a localized caption instead of propagating.
            MessageBox.Show(ex.Message, LanguageStrings.StrError(LanguageStrings.CurrentLanguage), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#Region "PRIVATE MEMBERS"

#Region "DELEGATES"

    Private Delegate Sub MyCloseCallback()
    Private Delegate Sub RefreshCallback()

#End Region


#Region "METHODS"

    Private Sub SetHeader(ByVal txt As String)
        If (Me.headerLabel.InvokeRequired) Then
            Me.Invoke(New Action(Of String)(AddressOf SetHeader), New Object() {txt})
        Else
            headerLabel.Text = txt
        End If
    End Sub

    Private Sub SetMsg(ByVal txt As String)
        If (Me.msgLabel.InvokeRequired) Then
            Me.Invoke(New Action(Of String)(AddressOf SetMsg), New Object() {txt})
        Else
            msgLabel.Text = txt
        End If
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' The background is painted, then a 1-pixel black frame. Width - 1 and Height - 1 keep the
        ' right and bottom lines inside the form.
        MyBase.OnPaintBackground(e)
        e.Graphics.DrawRectangle(Pens.Black, New Rectangle(New Point(0), _
            New Size(Width - 1, Height - 1)))
    End Sub

#End Region


#Region "EVENT HANDLERS"
    'Custom event to change Led life hours
    Private Sub NumeriUpDown1ValueChangedHandler(ByVal sender As Object, ByVal e As EventArgs) Handles _
        NumericUpDown1.ValueChanged
        ' Convert.ToInt32 rounds the Decimal value to the nearest integer, with halves going to
        ' the even number, so 2.5 becomes 2.
        RaiseEvent LedLifeHoursSelected(Me, New LedLifeHoursEventArgs(Convert.ToInt32(NumericUpDown1.Value)))
    End Sub

    Private _mode As QuanorexDialogMode
    ''' <summary>
    ''' Not reset between showings, so a later dialog can return the value left by an earlier one.
    ''' </summary>
    Private _quanorexDialogResult As QuanorexDialogResultEnum
    Private button2DefaultLocation As Point


    ''' <summary>
    ''' Only Import and cmdQuit set _quanorexDialogResult. Other modes return the last value stored,
    ''' or the enum default if none was.
    ''' </summary>
    Public Function QuanorexShowDialog() As QuanorexDialogResultEnum
        ' Modal; the return happens only after the form has closed.
        ShowDialog()
        Return _quanorexDialogResult
    End Function

    Private Sub cmdQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        cmdQuit.Click
        ' The result is stored before closing so that QuanorexShowDialog reads it once ShowDialog
        ' returns.
        _quanorexDialogResult = QuanorexDialogResultEnum.Close
        MyClose()
    End Sub

    Private Sub button_Clicked(ByVal sender As Object, ByVal e As EventArgs) Handles button1.Click, _
        button2.Click
        Dim index As Integer
        ' Any sender other than button1 is treated as button2 and gets index 2.
        If (sender.Equals(button1)) Then
            index = 1
        Else
            index = 2
        End If

        ' Modes with no Case here, such as UpdateDb or SimpleDialog, ignore clicks.
        Select Case _mode
            Case QuanorexDialogMode.Import
                If (index = 1) Then
                    _quanorexDialogResult = QuanorexDialogResultEnum.PenDrive
                Else
                    _quanorexDialogResult = QuanorexDialogResultEnum.Archive
                End If
                Me.Close()

            Case QuanorexDialogMode.Update
                ' The event's sender is the clicked button, not this form.
                RaiseEvent ButtonClicked(sender, New ButtonClickedEventArgs(index))

            Case QuanorexDialogMode.Download
                RaiseEvent ButtonClicked(sender, New ButtonClickedEventArgs(index))

            Case QuanorexDialogMode.SetHours
                ' SetHours closes without storing a result; the chosen hours have already gone out
                ' through LedLifeHoursSelected.
                MyClose()

            Case QuanorexDialogMode.EraseClo
                If (index = 1) Then
                    ' Setting DialogResult on a modal form ends its ShowDialog, and MyClose then
                    ' closes it.
                    Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Else
                    Me.DialogResult = System.Windows.Forms.DialogResult.Abort
                End If
                MyClose()
        End Select
    End Sub

    Public Sub EventHandlerButtonTextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _
            button1.TextChanged, button2.TextChanged
        Dim buttonMinWidth As Integer
        Dim button2MinWidth As Integer
        Dim buttonsPadding As Integer

        ' Both buttons get the same minimum width: the wider of the two measured texts plus 40.
        ' For texts measuring 50 and 70 px, both minimums become 110.
        buttonMinWidth = TextRenderer.MeasureText(button1.Text, button1.Font).Width + 40
        ' Both buttons get the same minimum width, so they stay equal in size whatever their
        ' captions are.
        button2MinWidth = TextRenderer.MeasureText(button2.Text, button2.Font).Width + 40
        If (button2MinWidth > buttonMinWidth) Then
            buttonMinWidth = button2MinWidth
        End If
        button1.MinimumWidth = buttonMinWidth
        button2.MinimumWidth = buttonMinWidth

        ' The remaining width is split as a 60 px margin on each side plus the gap between the
        ' buttons. For a 400 px form with two 110 px buttons, the gap is 400 - 120 - 220 = 60.
        buttonsPadding = Me.Width - 120 - (button1.Width + button2.Width)

        button1.Location = New Point(60, button1.Location.Y)
        ' Button2's X is computed from button2.Width, which is correct while both buttons are the
        ' same width. In the example above it gives 60 + 110 + 60 = 230, and its right edge at 340
        ' leaves a 60 px right margin.
        button2.Location = New Point(button1.Location.X + button2.Width + buttonsPadding, button2.Location.Y)
    End Sub

    Private ReadOnly quanorexRedColor As Color

    Public Sub New()
        ' InitializeComponent must run first, because it creates the controls that every other
        ' member uses.
        Me.InitializeComponent()
        ' The header strip's red, the same as the main window's.
        quanorexRedColor = Color.FromArgb(230, 54, 44)
    End Sub

    Private Sub Handler_ToolStripPanelPaint(ByVal sender As System.Object, _
                                            ByVal e As System.Windows.Forms.PaintEventArgs) _
                                            Handles toolStripPanel.Paint
        Using brush As New SolidBrush(Me.quanorexRedColor)
            ' The whole panel is refilled with the red on each paint, covering whatever the panel
            ' drew before.
            e.Graphics.FillRectangle(brush, toolStripPanel.DisplayRectangle)
        End Using
    End Sub

#End Region
#End Region

#End Region

End Class

#Region "EVENT ARGS"
''' <summary>
''' Carries the hours value from the spinner, already converted to Integer.
''' </summary>
Public Class LedLifeHoursEventArgs
    Inherits EventArgs
    Private _val As Integer
    Public ReadOnly Property Val() As Integer
        Get
            Return _val
        End Get
    End Property
    Sub New(ByVal hours As Integer)
        _val = hours
    End Sub
End Class
'
Public Class ButtonClickedEventArgs
    Inherits EventArgs
    ''' <summary>
    ''' 1 for button1 and 2 for button2, as assigned in button_Clicked.
    ''' </summary>
    Private _index As Integer
    Public ReadOnly Property Index() As Integer
        Get
            Return _index
        End Get
    End Property
    Sub New(ByVal index As Integer)
        _index = index
    End Sub
End Class
#End Region
