''' <summary>
''' A dimmer control that holds one level on two linked scales: an internal value from MinValue to
''' 255, and a percentage shown in Ldimmer. Setting either scale recomputes the other. Holding Lup
''' or Ldown steps the percentage by one every 200 ms through Timer1, and Timer2 speeds that up to
''' every 50 ms after 1.5 seconds. Releasing stops both timers, applies one more step and raises
''' MyValueChanged with the internal value. Setting MyValue or MinValue, and the timer steps, raise
''' no event.
''' </summary>
Public Class DimPanel

    Public Event MyValueChanged As EventHandler(Of NumericFieldSelectedEventArgs)
    Private _mMyValue As Integer = 255       'Valore interno
    Private _minValue As Integer = 0         'Valore minimo
    ''' <summary>
    ''' Floor of the percentage scale, derived from _minValue so that stepping can't go below the
    ''' internal minimum; for example, a minimum of 30 gives Math.Round(3000 / 255) = 12.
    ''' </summary>
    Private _minShownValue As Integer = 0    'Min valore in nclick 
    Private _shownValue As Integer = 100     'Valore visualizzato
    Private mMyTitle As String
    Private mMyDuration As Integer

    ''' <summary>
    ''' valore ACTUAL visualizzato in percentuale
    ''' </summary>
    Private Property ShownValue() As Integer
        Get
            Return _shownValue
        End Get
        Set(ByVal value As Integer)
            ' Clamps to the range from _minShownValue to 100 before the internal value is derived;
            ' for example, 50% becomes Math.Round(127.5) = 128.
            If value < _minShownValue Then
                _shownValue = _minShownValue
            ElseIf value > 100 Then
                _shownValue = 100
            Else
                _shownValue = value
            End If
            '***Aggiorna la parte interna
            _mMyValue = Math.Round(255 * _shownValue / 100)

            Ldimmer.Text = _shownValue.ToString & "%"
        End Set

    End Property
    ''' <summary>
    ''' valore MINIMUM dei loro valori
    ''' </summary>
    Public Property MinValue() As Integer
        Get
            Return _minValue
        End Get
        Set(ByVal value As Integer)
            _minValue = value
            _minShownValue = Math.Round(_minValue * 100 / 255)
            ' Re-applies the current value through MyValue so that it is clamped to the new
            ' minimum and the label is refreshed.
            MyValue = _mMyValue
        End Set
    End Property

    Public Property MyValue() As Integer
        Get
            Return _mMyValue
        End Get
        Set(ByVal value As Integer)
            If value < _minValue Then value = _minValue
            If value > 255 Then value = 255
            _mMyValue = value

            _shownValue = Math.Round(_mMyValue * 100 / 255)

            Ldimmer.Text = _shownValue.ToString & "%"
        End Set
    End Property
    Public Property MyTitle() As String
        Get
            Return mMyTitle
        End Get
        Set(ByVal value As String)
            mMyTitle = value
            Ltitle.Text = value
            Ltitle.Refresh()
        End Set
    End Property

    Public Property MyDuration() As String
        Get
            Return CStr(mMyDuration)
        End Get
        Set(ByVal value As String)
            ' CInt throws on text that is not a number.
            mMyDuration = CInt(value)
        End Set
    End Property

    Private Sub Ldown_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ldown.MouseDown
        Ldown.BackColor = Color.LightGray
        '---AVVIA SCORRIMENTO
        Timer1.Stop()
        Timer1.Interval = 200
        Timer1.Start()
        'aggancia scorrimento
        Timer2.Stop()
        Timer2.Interval = 1500
        Timer2.Start()
    End Sub
    Private Sub Ldown_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ldown.MouseUp
        Timer1.Stop()
        Timer2.Stop()
        '---DECREMENTA DI 1
        ShownValue -= 1
        Ldown.BackColor = Color.Transparent
        ' Raised only on release, so listeners get one change per press rather than one per timer
        ' step.
        RaiseEvent MyValueChanged(Me, New NumericFieldSelectedEventArgs(MyValue))
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Ldown's highlight colour, set on its MouseDown and cleared on its MouseUp, is what tells
        ' the shared timer to count down instead of up.
        If Ldown.BackColor = Color.LightGray Then
            ShownValue -= 1
        Else
            ShownValue += 1
        End If
    End Sub
    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' Fires once, 1.5 seconds into a hold, and leaves Timer1 stepping faster until release.
        Timer2.Stop()
        Timer1.Stop()
        Timer1.Interval = 50
        Timer1.Start()
    End Sub

    Private Sub Lup_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Lup.MouseDown
        Lup.BackColor = Color.LightGray
        '---AVVIA SCORRIMENtO
        Timer1.Stop()
        Timer1.Interval = 200
        Timer1.Start()
        'aggancia scorrimento
        Timer2.Stop()
        Timer2.Interval = 1500
        Timer2.Start()

    End Sub
    Private Sub Lup_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Lup.MouseUp
        Timer1.Stop()
        Timer2.Stop()
        '---INCREMENTA di 1
        ShownValue += 1
        Lup.BackColor = Color.Transparent
        RaiseEvent MyValueChanged(Me, New NumericFieldSelectedEventArgs(MyValue))
    End Sub

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _minValue = 0
    End Sub

End Class
