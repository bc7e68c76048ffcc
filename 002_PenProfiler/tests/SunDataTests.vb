Imports System.Runtime.InteropServices
Imports PenProfiler

Public Class SunDataTests

    ''' <summary>
    ''' Calls GetSunData as ComposeSunFiles does and reads both buffers back.
    ''' </summary>
    Private Shared Sub SunData(ByVal latDeg As Integer, ByVal latMin As Integer, ByVal longDeg As Integer, ByVal longMin As Integer, ByVal offsetToUtc As Integer, ByRef daylight() As Integer, ByRef toMidnight() As Integer)
        Dim ptr_ss As IntPtr = Marshal.AllocHGlobal(366 * 4)
        Dim ptr_sr As IntPtr = Marshal.AllocHGlobal(366 * 4)
        Try
            NativeMethods.GetSunData(ptr_ss, ptr_sr, latDeg, latMin, longDeg, longMin, offsetToUtc)
            ReDim daylight(365)
            ReDim toMidnight(365)
            Marshal.Copy(ptr_ss, daylight, 0, 366)
            Marshal.Copy(ptr_sr, toMidnight, 0, 366)
        Finally
            Marshal.FreeHGlobal(ptr_ss)
            Marshal.FreeHGlobal(ptr_sr)
        End Try
    End Sub

    ' 21 June is day 173 of a leap year (index 172), 21 December day 356 (index 355).

    <Fact>
    Public Sub Rome_Solstices_DaylightAndSunsetToMidnight()
        Dim daylight() As Integer = Nothing, toMidnight() As Integer = Nothing
        ' Rome as MappointFile.Rome() stores it: 41 54 N, 12 29 E, UTC+1.
        SunData(41, 54, -12, 29, -1, daylight, toMidnight)
        ' About 911 minutes, sunset 19:48.
        Assert.InRange(daylight(172), 906, 916)
        Assert.InRange(toMidnight(172), 247, 257)
        ' About 549 minutes, sunset 16:42.
        Assert.InRange(daylight(355), 544, 554)
        Assert.InRange(toMidnight(355), 433, 443)
    End Sub

    <Fact>
    Public Sub SouthernPlace_HasTheSeasonsSwapped()
        Dim daylight() As Integer = Nothing, toMidnight() As Integer = Nothing
        ' Sydney: 33 52 S, 151 13 E, UTC+10.
        SunData(-33, 52, -151, 13, -10, daylight, toMidnight)
        ' June: about 9 h 53 min of daylight, sunset 16:54; December: about 14 h 25 min, sunset 19:05.
        Assert.InRange(daylight(172), 588, 598)
        Assert.InRange(toMidnight(172), 421, 431)
        Assert.InRange(daylight(355), 860, 870)
        Assert.InRange(toMidnight(355), 290, 300)
    End Sub

End Class
