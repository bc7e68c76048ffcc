Imports System.Drawing
Imports System.Xml.Schema
Imports System.Windows.Forms
Imports System.Timers

Imports ralroTix

Partial Public Class MainForm
    Inherits Form

#Region " Window Section "
#Region " Window Management "

    Private Shared Function ManageLabelText(ByVal l As Label, ByVal s As String) As String
        Dim c As String = ""
        Dim d As Integer = 1
        l.Text = c
        ' Read while the text is empty, so this is the height of one line; d counts lines from 1.
        Dim e As Integer = l.PreferredHeight
        Dim v As String = s
        Dim f(), g() As String
        Dim n, o As String
        f = v.Split(New Char() {" "c, ControlChars.Tab})
        For Each o In f
            Dim w As String = o
            g = w.Split(New String() {vbLf, vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
            If g.Length = 0 Then Continue For
            n = c & " " & g(0)
            ' A word wider than the label still goes on its own line unbroken.
            If TextRenderer.MeasureText(n, l.Font).Width >= l.Width Then
                c = c & vbCrLf & g(0)
                d += 1
            Else
                c = n
            End If
            If g.Length = 2 Then
                c = c & vbCrLf & g(1)
                d += 1
            End If
        Next
        If c.Length > 0 AndAlso c(c.Length - 1) = " "c Then
            c = c.Substring(0, c.Length - 1)
        End If
        ' The label's Text is left empty; the caller gets the wrapped text as the return value.
        l.Height = e * d
        Return c
    End Function

    Private Sub EnableCurrentWindow(ByVal val As Boolean)
        _enabled = val
        toolStripPanel.Enabled = _enabled
        ' Only the page of the current window is toggled, so currWindow must be set first. Both
        ' profile windows share one tab page.
        Select Case currWindow
            Case WindowEnum.CloParamsWindow
                cloInputParamsTabPage.Enabled = _enabled
            Case WindowEnum.ProductCodeSelectionWindow
                productSelectionTabPage.Enabled = _enabled
            Case WindowEnum.CloProfileWindow
                dimProfilesTabPage.Enabled = _enabled
            Case WindowEnum.CloResultWindow
                cloResultsTabPage.Enabled = _enabled
            Case WindowEnum.CloMenuWindow
                cloMenuTabPage.Enabled = val
            Case WindowEnum.LanguageWindow
                languageTabPage.Enabled = _enabled
            Case WindowEnum.ModeSelectionWindow
                selectModeTabPage.Enabled = _enabled
            Case WindowEnum.StandardProfileWindow
                dimProfilesTabPage.Enabled = _enabled
        End Select
        If _enabled Then
            Me.Cursor = Cursors.Arrow
        Else
            Me.Cursor = Cursors.WaitCursor
        End If
    End Sub
#End Region
#End Region

#Region " DB Info Section "
#Region " Public Interface "
#Region " Products Name (Language dependent) "
#End Region
#Region " Version "
#End Region
#End Region
#Region " Private Section "
#Region " CLO Configuration Management "

    ''' <summary>
    ''' Returns the mean output over one night as a fraction of full power. Each interval's level is
    ''' mapped from 0-255 to a rounded 0-100 percent and weighted by its minutes. With f = 600: 120
    ''' min at 255 (100), 300 min at 128 (50), and the last at 64 (25) for the remaining 180 min
    ''' give (12000 + 15000 + 4500) / 60000 = 0.525.
    ''' </summary>
    Private Function CalcCloDimmerationConsumption(ByVal data As CloOutData) As Double
        Dim c As Double
        Dim d As Boolean
        Dim e As Integer
        ' Average lit minutes per night, from yearly burning hours: 4000 h gives CInt(4000 / 365 *
        ' 60) = 658. It must be above zero, as every result is divided by f * 100.
        Dim f As Integer = CInt(data.YearData(1).YearHours / 365.0 * 60.0)
        c = 0.0
        e = 0
        d = False
        If cloConfig.Dimmeration Then
            Dim g As Integer
            Dim l() As Double
            Dim n, o, p, q, r, s, t, u, v, w, x, y, z As Integer
            ' A negative first duration selects the sun-relative branch. That branch computes one
            ' value per entry of MyDiff and averages them. ComposeSunFiles is called before those
            ' arrays are read.
            If Myprofiles(0).MinuteDuration(0) < 0 Then
                ComposeSunFiles()
                n = 1440
                ReDim l(MyDiff.Length - 1)
                For g = 0 To l.Length - 1
                    l(g) = 0.0
                Next
                For g = 0 To MyDiff.Length - 1
                    u = MyDeltaFromSunset(g)
                    t = n - MyDiff(g) - u
                    v = 0
                    w = 0
                    ' The high bit of IntervalNum is masked off; the rest is the interval count.
                    p = Myprofiles(0).IntervalNum And Not &H80
                    For r = 1 To p - 2
                        If Myprofiles(0).MinuteDuration(r) < 0 Then
                            v += Math.Abs(Myprofiles(0).MinuteDuration(r))
                        Else
                            w += Math.Abs(Myprofiles(0).MinuteDuration(r))
                        End If
                    Next
                    ' The first interval's length is the day's offset from sunset minus the middle
                    ' intervals whose durations are stored as negative.
                    o = u - v
                    s = t - w
                    e = 0
                    d = False
                    For q = 0 To p - 1
                        If Not (q = p - 1) And Not d Then
                            If q = 0 Then
                                x = o
                            Else
                                x = Math.Abs(Myprofiles(0).MinuteDuration(q))
                            End If
                            e += x
                            ' Once the running total passes the night length, this interval is cut
                            ' to fit and d is set. Every later interval, the last included, then
                            ' adds f - e = 0 minutes.
                            If e > f Then
                                x = x - (e - f)
                                e = f
                                d = True
                            End If
                            l(g) += CInt(Myprofiles(0).DimmingValue(q) * 100 / 255.0) * x
                        Else
                            ' The last interval's stored duration is not used here; it takes
                            ' whatever remains of the night.
                            l(g) += CInt(Myprofiles(0).DimmingValue(q) * 100 / 255.0) * (f - e)
                        End If
                    Next
                    l(g) /= f * 100
                Next
                c = 0.0
                For g = 0 To l.Length - 1
                    c += l(g)
                Next
                c /= l.Length
            Else
                y = Myprofiles(0).IntervalNum And Not &H80
                For g = 0 To y - 1
                    If Not (g = y - 1) And Not d Then
                        z = Myprofiles(0).MinuteDuration(g)
                        e += Myprofiles(0).MinuteDuration(g)
                        If e > f Then
                            z = Myprofiles(0).MinuteDuration(g) - (e - f)
                            e = f
                            d = True
                        End If
                        c += CInt(Myprofiles(0).DimmingValue(g) * 100 / 255.0) * z
                    Else
                        c += CInt(Myprofiles(0).DimmingValue(g) * 100 / 255.0) * (f - e)
                    End If
                Next
                c /= f * 100
            End If
        Else
            ' Without dimming the lamp runs at full power all night.
            c = 1.0
        End If
        Return c
    End Function
#End Region
#End Region
#End Region

#Region " CLO Main Panel Management "
    Private Sub EnableCloModeButton(ByVal val As Boolean)
        cloModeButton.Enabled = val
        cloModeButton.Refresh()
    End Sub

#Region " Unmatched database version Flag Management "

    Private Sub SetDbUnmatchedFlag(ByVal val As Boolean)
        ' Only on the change from unmatched to matched: the user is told, and the parameters table
        ' gets a fresh copy of the product names.
        If Not val And unmatchedDb Then
            MessageBox.Show(LanguageStrings.StrRestoreDb(LanguageStrings.CurrentLanguage), LanguageStrings.StrInformation(LanguageStrings.CurrentLanguage), MessageBoxButtons.OK, MessageBoxIcon.Information)
            cloParamsTable.Products = New CDictionary(Of UInt16, String)(productLines)
        End If
        unmatchedDb = val
        ' Configurations are stamped with the database version only while it matches and a version
        ' has been loaded. Configurations that are Nothing are skipped.
        If cloConfig IsNot Nothing And Not unmatchedDb And dbVersion IsNot Nothing Then
            cloConfig.DbVersion = dbVersion
        End If
        If cpiConfig IsNot Nothing And Not unmatchedDb And dbVersion IsNot Nothing Then
            cpiConfig.DbVersion = dbVersion
        End If
        If cpiBasicConfig IsNot Nothing And Not unmatchedDb And dbVersion IsNot Nothing Then
            cpiBasicConfig.DbVersion = dbVersion
        End If
        If cloConfigEff IsNot Nothing And Not unmatchedDb And dbVersion IsNot Nothing Then
            cloConfigEff.DbVersion = dbVersion
        End If
        If cpiConfigEff IsNot Nothing And Not unmatchedDb And dbVersion IsNot Nothing Then
            cpiConfigEff.DbVersion = dbVersion
        End If
        If cpiBasicConfigEff IsNot Nothing And Not unmatchedDb And dbVersion IsNot Nothing Then
            cpiBasicConfigEff.DbVersion = dbVersion
        End If
    End Sub
#End Region
#End Region

#Region " Pen Management "

    Private Sub EnablePenButton(ByVal val As Boolean)
        penButton.Enabled = val
        ' Refresh repaints at once, so the new state shows even while the UI thread stays busy.
        penButton.BackgroundImage = If(penButton.Enabled, My.Resources.usb, My.Resources.usbDisabled)
        penButton.Refresh()
    End Sub
#End Region

#Region " PenProfiler.NumericUpDowv Management "
#End Region

#Region " PenProfiler.NumericUpDowv Management "
#End Region

#Region " PenProfiler.NumericUpDowv Management "
#End Region

End Class
