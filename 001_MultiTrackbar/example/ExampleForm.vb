Imports MultiTrackbar

''' <summary>
''' Hosts a three-thumb Mtrackbar and a six-share Mtrackbar6 and prints the gaps they raise.
''' </summary>
Public Class ExampleForm
    Inherits Form

    ''' <summary>
    ''' WithEvents lets the Handles clauses below subscribe to each bar's Scrolling event.
    ''' </summary>
    Private WithEvents bar3 As New Mtrackbar()
    Private WithEvents bar6 As New Mtrackbar6()

    ''' <summary>
    ''' Places the two bars 50 pixels apart vertically in a 440 by 120 client area and adds both to
    ''' the form.
    ''' </summary>
    Public Sub New()
        Text = "MultiTrackbar example"
        ClientSize = New Size(440, 120)
        bar3.Location = New Point(10, 10)
        bar6.Location = New Point(10, 60)
        Controls.Add(bar3)
        Controls.Add(bar6)
    End Sub

    ''' <summary>
    ''' Prints the four gaps each time the three-thumb bar raises Scrolling.
    ''' </summary>
    Private Sub bar3_Scrolling(ByVal gap1 As Integer, ByVal gap2 As Integer, ByVal gap3 As Integer, ByVal gap4 As Integer) Handles bar3.Scrolling
        Console.WriteLine("Mtrackbar gaps: {0} {1} {2} {3}", gap1, gap2, gap3, gap4)
    End Sub

    Private Sub bar6_Scrolling(ByVal sender As Mtrackbar6, ByVal gap1 As Integer, ByVal gap2 As Integer, ByVal gap3 As Integer, ByVal gap4 As Integer, ByVal gap5 As Integer, ByVal gap6 As Integer) Handles bar6.Scrolling
        Console.WriteLine("Mtrackbar6 gaps: {0} {1} {2} {3} {4} {5}", gap1, gap2, gap3, gap4, gap5, gap6)
    End Sub

    ''' <summary>
    ''' Entry point: runs the form's message loop until the form closes.
    ''' </summary>
    Public Shared Sub Main()
        Application.Run(New ExampleForm())
    End Sub
End Class
