Imports System.Runtime.InteropServices

''' <summary>
''' The user32 calls the forms use, and GetSunData, which fills the yearly sun tables for a place.
''' </summary>
Public Module NativeMethods

    Public Const WM_SETREDRAW As Integer = &HB
    Public Const WM_NCLBUTTONDOWN As Integer = &HA1
    Public Const HTCAPTION As Integer = 2

    Public Enum NonClientHitTest As Integer
        HTCAPTION = 2
    End Enum

    <DllImport("user32.dll", EntryPoint:="SendMessage")> _
    Private Function SendMessagePtr(ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
    End Function

    <DllImport("user32.dll")> _
    Public Function ReleaseCapture() As Boolean
    End Function

    Public Function SendMessage(ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
        Return SendMessagePtr(hWnd, msg, New IntPtr(wParam), New IntPtr(lParam)).ToInt32()
    End Function

    Public Function SendMessage(ByVal hWnd As Integer, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
        Return SendMessage(New IntPtr(hWnd), msg, wParam, lParam)
    End Function

    Public Function SendMessage(ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As Boolean, ByVal lParam As Integer) As Integer
        Return SendMessage(hWnd, msg, If(wParam, 1, 0), lParam)
    End Function

    ''' <summary>
    ''' Stops the control from repainting until ResumeDrawing.
    ''' </summary>
    Public Sub SuspendDrawing(ByVal c As Control)
        SendMessage(c.Handle, WM_SETREDRAW, False, 0)
    End Sub

    ''' <summary>
    ''' Lets the control repaint again and repaints it, since turning redraw on does not.
    ''' </summary>
    Public Sub ResumeDrawing(ByVal c As Control)
        SendMessage(c.Handle, WM_SETREDRAW, True, 0)
        c.Refresh()
    End Sub

    ''' <summary>
    ''' Fills two buffers of 366 Int32, one per day from 1 January of a leap year: the first with the
    ''' minutes from sunrise to sunset, the second with the minutes from sunset to midnight, in local
    ''' time. The place comes as MappointFile stores it: north latitude, east longitude and the offset
    ''' to UTC carry the signs +, - and - (Rome, UTC+1: 41 54, -12 29, -1). Sunrise and sunset are the
    ''' sun's centre at zenith 90.833 degrees. A day with no sunset is 1440 minutes long and ends at
    ''' midnight; a day with no sunrise is 0 minutes long, at solar noon.
    ''' </summary>
    Public Sub GetSunData(ByVal daylightBuf As IntPtr, ByVal sunsetToMidnightBuf As IntPtr, ByVal latDeg As Integer, ByVal latMin As Integer, ByVal longDeg As Integer, ByVal longMin As Integer, ByVal offsetToUtc As Integer)
        Const RAD As Double = Math.PI / 180.0
        ' The minutes carry the sign of the degrees: -33 52 is 33 52 south.
        Dim lat As Double = If(latDeg < 0, -1, 1) * (Math.Abs(latDeg) + latMin / 60.0)
        Dim lngEast As Double = -If(longDeg < 0, -1, 1) * (Math.Abs(longDeg) + longMin / 60.0)
        Dim utcToLocalMin As Double = -offsetToUtc * 60.0

        For day As Integer = 1 To 366
            ' Fractional day of the year at local noon, the solar declination and the equation of time.
            Dim g As Double = 2.0 * Math.PI / 366.0 * (day - 1 + (12.0 - lngEast / 15.0) / 24.0)
            Dim eqTime As Double = 229.18 * (0.000075 + 0.001868 * Math.Cos(g) - 0.032077 * Math.Sin(g) - 0.014615 * Math.Cos(2 * g) - 0.040849 * Math.Sin(2 * g))
            Dim decl As Double = 0.006918 - 0.399912 * Math.Cos(g) + 0.070257 * Math.Sin(g) - 0.006758 * Math.Cos(2 * g) + 0.000907 * Math.Sin(2 * g) - 0.002697 * Math.Cos(3 * g) + 0.00148 * Math.Sin(3 * g)
            Dim cosH As Double = Math.Cos(90.833 * RAD) / (Math.Cos(lat * RAD) * Math.Cos(decl)) - Math.Tan(lat * RAD) * Math.Tan(decl)
            ' Half the day in minutes: the hour angle of sunset, 4 minutes per degree.
            Dim halfDay As Double
            If cosH >= 1.0 Then
                halfDay = 0.0
            ElseIf cosH <= -1.0 Then
                halfDay = 720.0
            Else
                halfDay = 4.0 * Math.Acos(cosH) / RAD
            End If
            Dim noonLocal As Double = 720.0 - 4.0 * lngEast - eqTime + utcToLocalMin
            Dim sunset As Integer = CInt(Math.Round(noonLocal + halfDay))
            Dim daylight As Integer = CInt(Math.Round(2.0 * halfDay))
            ' Kept within 0..1439 should the local sunset fall past midnight.
            Dim toMidnight As Integer = ((1440 - sunset) Mod 1440 + 1440) Mod 1440
            If daylight = 1440 Then toMidnight = 0
            Marshal.WriteInt32(daylightBuf, (day - 1) * 4, daylight)
            Marshal.WriteInt32(sunsetToMidnightBuf, (day - 1) * 4, toMidnight)
        Next
    End Sub

End Module
