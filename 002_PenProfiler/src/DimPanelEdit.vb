' Implements a user control that edits two values with press-and-hold arrow labels. The first is a
' 0–255 level that the user sees as a rounded percentage. The second is a duration in minutes,
' changed in steps of GRANA_MINUTI. A press starts a repeat timer at 200 ms and a second timer
' that, after 1500 ms, switches the repeat to 50 ms. The pressed label's LightGray back colour
' tells the tick handler which way to step, and the change event is raised only on mouse up.
Imports System.ComponentModel
Public Class DimPanelEdit

    Public Shared GRANA_MINUTI = 5
    ''' <summary>
    ''' MyMinutesValue stores this value as it is, with no clamping and no change to the minutes
    ''' label.
    ''' </summary>
    Public Shared MAGIC_VALUE As Integer = -1

    Public Event MyValueChanged As EventHandler(Of NumericFieldSelectedEventArgs)
    Public Event MyMinutesValueChanged As EventHandler(Of NumericFieldSelectedEventArgs)
    Public Event MyRemoved As EventHandler
    ''' <summary>
    ''' When True, every minutes handler below exits at once, so the minutes can change only through
    ''' the MyMinutesValue property.
    ''' </summary>
    Dim _disableMinChanges As Boolean = False
    Public Property DisableMinChanges() As Boolean
        Get
            Return _disableMinChanges
        End Get
        Set(ByVal value As Boolean)
            _disableMinChanges = value
        End Set
    End Property


    Dim mMyDisableRemove As Boolean = False
    ''' <summary>
    ''' Has the same effect as setting MyDisableRemove to True.
    ''' </summary>
    Public Sub DisableRemove()
        Panel2.Visible = False
        mMyDisableRemove = True
    End Sub
    Public Property MyDisableRemove() As Boolean
        Get
            Return mMyDisableRemove
        End Get
        Set(ByVal value As Boolean)
            mMyDisableRemove = value
            If (value) Then
                Panel2.Visible = False
            Else
                Panel2.Visible = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' _mMyValue is the raw 0–255 level and _shownValue is its rounded percentage. _minShownValue
    ''' is the percentage of _minValue. The setters recompute each pair together so they stay
    ''' consistent.
    ''' </summary>
    Dim _mMyValue As Integer = 255
    Dim _minValue As Integer = 0
    Dim _shownValue As Integer = 100
    Dim _minShownValue As Integer = 0

    Public Property MinValue() As Integer
        Get
            Return _minValue
        End Get
        Set(ByVal value As Integer)
            _minValue = value
            ' For example, MinValue 51 gives 51 * 100 / 255 = 20, so 20%.
            _minShownValue = System.Math.Round(_minValue * 100 / 255)
            ' Reassigning the current value runs the MyValue setter, which clamps it to the new
            ' minimum and refreshes the label.
            Me.MyValue = _mMyValue
        End Set
    End Property

    Public Property MyValue() As Integer
        Get
            Return _mMyValue
        End Get
        Set(ByVal value As Integer)
            ' The level is clamped to MinValue..255 and then shown as a percentage: 128 gives 128
            ' * 100 / 255 = 50.2, which displays as 50%.
            If (value < _minValue) Then value = _minValue
            If (value > 255) Then value = 255
            _mMyValue = value
            _shownValue = System.Math.Round(_mMyValue * 100 / 255)
            Ldimmer.Text = _shownValue.ToString + "%"
        End Set
    End Property

    Dim mMyMinutesValue As Short = GRANA_MINUTI
    Public Property MyMinutesValue() As Short
        Get
            Return mMyMinutesValue
        End Get
        Set(ByVal value As Short)
            If (value = MAGIC_VALUE) Then
                mMyMinutesValue = value
            Else
                ' Zero becomes one step and a negative value becomes its absolute value, so -20 is
                ' stored as 20. The result is capped at 900.
                If (value = 0) Then value = GRANA_MINUTI
                If (value < 0) Then value = -value
                If (value > 900) Then value = 900
                mMyMinutesValue = value
                Ltitle.Text = mMyMinutesValue.ToString + " min"
            End If

        End Set
    End Property

    ''' <summary>
    ''' The arrow buttons step the level through this property in whole percents, and the setter
    ''' converts each percentage back to 0–255. For example, 40% gives 255 * 40 / 100 = 102.
    ''' </summary>
    Private Property ShownValue() As Integer
        Get
            Return _shownValue
        End Get
        Set(ByVal value As Integer)
            If (_minShownValue > value) Then
                _shownValue = _minShownValue
            ElseIf (value > 100) Then
                _shownValue = 100
            Else
                _shownValue = value
            End If
            _mMyValue = System.Math.Round(255 * _shownValue / 100)
            ' The minimum percentage can convert back below MinValue: MinValue 6 is 2%, which gives 5.
            If (_mMyValue < _minValue) Then _mMyValue = _minValue
            Ldimmer.Text = _shownValue.ToString + "%"
        End Set
    End Property


    Dim mMyTitle As String
    Public Property MyTitle() As String
        Get
            Return mMyTitle
        End Get
        Set(ByVal value As String)
            mMyTitle = value
            Ltitle.Text = value
        End Set
    End Property
    Private Sub Ldown_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ldown.MouseDown
        ' The LightGray colour also serves as the "pressed" flag that Timer1_Tick reads to pick
        ' its direction.
        Ldown.BackColor = Color.LightGray
        Timer1.Stop()
        Timer1.Interval = 200
        Timer1.Start()
        Timer2.Stop()
        Timer2.Interval = 1500
        Timer2.Start()

    End Sub

    Private Sub Ldown_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ldown.MouseUp
        Timer1.Stop()
        Timer2.Stop()
        ' The release applies one more step, so a short click moves exactly one percent. Only here
        ' is MyValueChanged raised; the steps made while the button was held are not announced one
        ' by one.
        ShownValue -= 1
        Ldown.BackColor = Color.Transparent
        RaiseEvent MyValueChanged(Me, New NumericFieldSelectedEventArgs(Me.MyValue))
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Any colour other than LightGray on Ldown means the up label is the one being held.
        If (Ldown.BackColor = Color.LightGray) Then
            ShownValue -= 1
        Else
            ShownValue += 1
        End If
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' Timer2 fires only once per press: it stops itself and restarts Timer1 at the faster 50
        ' ms rate.
        Timer2.Stop()
        Timer1.Stop()
        Timer1.Interval = 50
        Timer1.Start()
    End Sub

    Private Sub Lup_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Lup.MouseDown
        Lup.BackColor = Color.LightGray
        Timer1.Stop()
        Timer1.Interval = 200
        Timer1.Start()
        Timer2.Stop()
        Timer2.Interval = 1500
        Timer2.Start()
    End Sub

    Private Sub Lup_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Lup.MouseUp
        Timer1.Stop()
        Timer2.Stop()
        ShownValue += 1
        Lup.BackColor = Color.Transparent
        RaiseEvent MyValueChanged(Me, New NumericFieldSelectedEventArgs(Me.MyValue))
    End Sub
#Region "min"

    Private Sub LminUp_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LminUp.MouseUp
        If (DisableMinChanges) Then Exit Sub
        ' Each release adds one GRANA_MINUTI step, for example 25 to 30, and then raises
        ' MyMinutesValueChanged with the new value.
        MyMinutesValue += GRANA_MINUTI
        Timer3.Stop()
        Timer4.Stop()

        LminUp.BackColor = Color.Transparent
        RaiseEvent MyMinutesValueChanged(Me, New NumericFieldSelectedEventArgs(Me.MyMinutesValue))
    End Sub

    Private Sub LminUp_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LminUp.MouseDown
        If (DisableMinChanges) Then Exit Sub
        LminUp.BackColor = Color.LightGray
        Timer3.Stop()
        Timer3.Interval = 200
        Timer3.Start()
        Timer4.Stop()
        Timer4.Interval = 1500
        Timer4.Start()
    End Sub

    Private Sub LminDw_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LminDw.MouseDown
        If (DisableMinChanges) Then Exit Sub
        LminDw.BackColor = Color.LightGray
        Timer3.Stop()
        Timer3.Interval = 200
        Timer3.Start()
        Timer4.Stop()
        Timer4.Interval = 1500
        Timer4.Start()
    End Sub

    Private Sub LminDw_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LminDw.MouseUp
        If (DisableMinChanges) Then Exit Sub
        ' From 5, this subtraction gives 0, which the setter turns back into 5, so the buttons
        ' never go below one step. When the value is MAGIC_VALUE (-1), the guard skips the
        ' subtraction, so the value stays unchanged.
        If (MyMinutesValue > 0) Then MyMinutesValue -= GRANA_MINUTI

        Timer3.Stop()
        Timer4.Stop()
        LminDw.BackColor = Color.Transparent
        RaiseEvent MyMinutesValueChanged(Me, New NumericFieldSelectedEventArgs(Me.MyMinutesValue))
    End Sub

    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        If (LminUp.BackColor = Color.LightGray) Then
            ' Holding the up label while the value is MAGIC_VALUE (-1) gives -1 + 5 = 4, and the
            ' minutes label then shows 4 min.
            MyMinutesValue += GRANA_MINUTI
        Else
            If (MyMinutesValue > 0) Then MyMinutesValue -= GRANA_MINUTI
        End If
    End Sub

    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick
        Timer4.Stop()
        Timer3.Stop()
        Timer3.Interval = 50
        ' Setting Enabled to True restarts Timer3 just as Start would, now repeating every 50 ms.
        Timer3.Enabled = True
    End Sub
#End Region
    Private Sub Lremove_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Lremove.MouseDown
        Lremove.BackColor = Color.LightGray
        TimerRemove.Stop()
        TimerRemove.Interval = 200
        TimerRemove.Start()
    End Sub

    Private Sub TimerRemove_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerRemove.Tick
        ' Disabling the timer makes it fire only once, so MyRemoved is raised a single time, 200
        ' ms after the press.
        TimerRemove.Enabled = False
        RaiseEvent MyRemoved(Me, New EventArgs)
    End Sub

    Private Sub Lremove_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Lremove.MouseUp
        Lremove.BackColor = Color.Transparent
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _minValue = 0
    End Sub

End Class
