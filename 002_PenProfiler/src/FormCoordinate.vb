''' <summary>
''' Lets LL1 load coordinate files from the folder given at construction once LoadFiles is called.
''' When LL1 raises MyValue, the latitude, longitude and UTC parts are saved as strings in public
''' fields and the dialog closes with OK, so callers read them afterwards.
''' </summary>
Public Class FormCoordinate
    Public latdegree As String
    Public latseconds As String
    Public longdegree As String
    Public longseconds As String
    Public UTCvalue As String
    Public ReadOnly COORDINATES_PATH As String

    Public Sub New(ByVal coordinatesPath As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.COORDINATES_PATH = coordinatesPath
    End Sub

    Public Sub LoadFiles()
        Me.LL1.LoadFolder(Me.COORDINATES_PATH)
    End Sub

    Private Sub LatLngReader1_MyValue(ByVal sender As Object, ByVal e As NewCoordinateEventArgs) Handles LL1.MyValue
        Me.latdegree = e.LatDegree.ToString
        Me.latseconds = e.LatSeconds.ToString
        Me.longdegree = e.LongDegree.ToString
        Me.longseconds = e.LongSeconds.ToString
        Me.UTCvalue = e.UtcValue.ToString

        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
