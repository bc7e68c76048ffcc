Public Partial Class FormAddInfo

    ''' <summary>
    ''' Both properties read and write the text boxes directly, so a value set before the form is
    ''' shown already appears in its box.
    ''' </summary>
    Public Property City() As String
        Get
            Return Tcity.Text
        End Get

        Set(ByVal value As String)
            Tcity.Text = value
        End Set
    End Property

    Public Property Address() As String
        Get
            Return Taddress.Text
        End Get

        Set(ByVal value As String)
            Taddress.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Draws a one-pixel black frame; subtracting one from the width and height keeps the right and
    ''' bottom lines on the last pixel column and row.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        ' Call the OnPaint method of the base class.   
        MyBase.OnPaintBackground(e)

        ' Draw a rectangle.
        e.Graphics.DrawRectangle(Pens.Black, New Rectangle(New Point(0), New Size(Me.Width - 1, Me.Height - 1)))

    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub FormAddInfo_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        cmdOk.Text = "Ok"

        ' City and Address read these same boxes, so each assignment writes a box's own text back
        ' and leaves it unchanged.
        Me.Tcity.Text = Me.City
        Me.Taddress.Text = Me.Address
    End Sub

    Private Sub cmdQuit_Click(sender As System.Object, e As System.EventArgs) Handles cmdQuit.Click
        ' Setting DialogResult closes a form shown with ShowDialog and returns Abort; OK below
        ' lets the caller then read City and Address.
        Me.DialogResult = Windows.Forms.DialogResult.Abort
    End Sub

    Private Sub cmdOk_Click(sender As System.Object, e As System.EventArgs) Handles cmdOk.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
