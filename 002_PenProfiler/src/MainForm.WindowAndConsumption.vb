' Wraps label text to the label's width, toggles the active tab page, toolbar and cursor together
' as one busy state, and estimates average nightly lamp output from the first stored dimming
' profile. That estimate uses either the profile's fixed interval minutes or, when its first
' duration is negative, per-day sunset and sunrise offsets averaged over all days. Clearing the
' database-unmatched flag restores the product list and copies the current database version into
' each of the six configuration objects that is set. The button helpers change enabled state and
' repaint at once.
Imports System.Drawing
Imports System.Xml.Schema
Imports System.Windows.Forms
Imports System.Timers

Imports ralroTix

Partial Public Class MainForm
    Inherits Form

#Region " Window Section "
#Region " Window Management "

    ''' <summary>
    ''' Rebuilds the text greedily from words split on spaces and tabs: a word that would make the
    ''' measured line as wide as the label or wider starts a new line instead. The label's height is
    ''' resized to the counted lines, but its Text is left empty; the caller receives the wrapped
    ''' string as the return value.
    ''' </summary>
    Private Shared Function ManageLabelText(ByVal label As Label, ByVal text As String) As String
        Dim wrapped As String = ""
        Dim lineCount As Integer = 1
        label.Text = wrapped
        ' Read while the text is empty, so this is the height of one line; lineCount counts lines from 1.
        Dim lineHeight As Integer = label.PreferredHeight
        Dim words(), parts() As String
        Dim candidate, word As String
        words = text.Split(New Char() {" "c, ControlChars.Tab})
        For Each word In words
            ' A word holding a line break, such as "end" CrLf "next", yields two parts, and the
            ' second part goes on its own new line. Empty entries are removed, so runs of spaces
            ' or tabs give zero parts and are skipped.
            parts = word.Split(New String() {vbLf, vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
            If parts.Length = 0 Then Continue For
            ' Since wrapped starts empty, the first word keeps a leading space in the result.
            candidate = wrapped & " " & parts(0)
            If TextRenderer.MeasureText(candidate, label.Font).Width >= label.Width Then
                wrapped = wrapped & vbCrLf & parts(0)
                lineCount += 1
            Else
                wrapped = candidate
            End If
            If parts.Length = 2 Then
                wrapped = wrapped & vbCrLf & parts(1)
                lineCount += 1
            End If
        Next
        ' Only one trailing space is removed.
        If wrapped.Length > 0 AndAlso wrapped(wrapped.Length - 1) = " "c Then
            wrapped = wrapped.Substring(0, wrapped.Length - 1)
        End If
        ' With lineHeight 13 and three counted lines the label becomes 39 pixels tall.
        label.Height = lineHeight * lineCount
        Return wrapped
    End Function

    ''' <summary>
    ''' Records the busy state in _enabled and applies it to the toolbar, the current window's tab
    ''' page and the form cursor in one call.
    ''' </summary>
    Private Sub EnableCurrentWindow(ByVal val As Boolean)
        _enabled = val
        toolStripPanel.Enabled = _enabled
        ' Only the tab page for currWindow is toggled; both profile windows share
        ' dimProfilesTabPage, and a window without a case here changes only the toolbar and
        ' cursor.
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
    ''' mapped from 0-255 to a rounded 0-100 percent and weighted by its minutes. With nightMinutes = 600: 120
    ''' min at 255 (100), 300 min at 128 (50), and the last at 64 (25) for the remaining 180 min
    ''' give (12000 + 15000 + 4500) / 60000 = 0.525.
    ''' </summary>
    Private Function CalcCloDimmerationConsumption(ByVal data As CloOutData) As Double
        Dim consumption As Double
        Dim nightFilled As Boolean
        Dim elapsed As Integer
        ' Average lit minutes per night, from yearly burning hours: 4000 h gives CInt(4000 / 365 *
        ' 60) = 658. It must be above zero, as every result is divided by nightMinutes * 100.
        Dim nightMinutes As Integer = CInt(data.YearData(1).YearHours / 365.0 * 60.0)
        consumption = 0.0
        elapsed = 0
        nightFilled = False
        ' Without dimming the lamp runs at full power all night, so the result is 1.0.
        If cloConfig.Dimmeration Then
            Dim i As Integer
            Dim dailyConsumption() As Double
            Dim minutesPerDay, firstDuration, sunIntervalCount, interval, middle, lastDuration, midnightToSunrise, sunsetToMidnight, beforeMidnight, afterMidnight, duration, intervalCount, intervalDuration As Integer
            ' A negative first duration marks a sun-anchored profile: each day's night is built
            ' from MyDeltaFromSunset and MyDiff read after ComposeSunFiles, and the result is the
            ' mean of the daily fractions.
            If Myprofiles(0).MinuteDuration(0) < 0 Then
                ComposeSunFiles()
                minutesPerDay = 1440
                ReDim dailyConsumption(MyDiff.Length - 1)
                For i = 0 To dailyConsumption.Length - 1
                    dailyConsumption(i) = 0.0
                Next
                For i = 0 To MyDiff.Length - 1
                    sunsetToMidnight = MyDeltaFromSunset(i)
                    ' Example: MyDiff 600 and sunsetToMidnight 300 give 1440 - 600 - 300 = 540
                    ' minutes.
                    midnightToSunrise = minutesPerDay - MyDiff(i) - sunsetToMidnight
                    beforeMidnight = 0
                    afterMidnight = 0
                    ' The interval count is IntervalNum with the MIDNIGHT_MSK bits cleared.
                    sunIntervalCount = Myprofiles(0).IntervalNum And Not ProfileFile.MIDNIGHT_MSK
                    ' Middle intervals with negative minutes are counted before midnight and
                    ' positive ones after; the first and last are left out because their lengths
                    ' come from the sun times.
                    For middle = 1 To sunIntervalCount - 2
                        If Myprofiles(0).MinuteDuration(middle) < 0 Then
                            beforeMidnight += Math.Abs(Myprofiles(0).MinuteDuration(middle))
                        Else
                            afterMidnight += Math.Abs(Myprofiles(0).MinuteDuration(middle))
                        End If
                    Next
                    ' The first interval fills the time before midnight not taken by middle
                    ' intervals: sunsetToMidnight 300 with middles -120 and +60 gives
                    ' beforeMidnight 120 and firstDuration 180.
                    firstDuration = sunsetToMidnight - beforeMidnight
                    lastDuration = midnightToSunrise - afterMidnight
                    elapsed = 0
                    nightFilled = False
                    For interval = 0 To sunIntervalCount - 1
                        ' The last interval, or any interval after the night is full, takes
                        ' nightMinutes - elapsed, so the weighted minutes of one day add up to
                        ' nightMinutes.
                        If Not (interval = sunIntervalCount - 1) And Not nightFilled Then
                            If interval = 0 Then
                                duration = firstDuration
                            Else
                                duration = Math.Abs(Myprofiles(0).MinuteDuration(interval))
                            End If
                            elapsed += duration
                            ' Once the running total passes the night length, this interval is cut
                            ' to fit and nightFilled is set. Every later interval, the last included, then
                            ' adds nightMinutes - elapsed = 0 minutes.
                            If elapsed > nightMinutes Then
                                duration = duration - (elapsed - nightMinutes)
                                elapsed = nightMinutes
                                nightFilled = True
                            End If
                            ' The 0-255 level is rounded to a whole percent by CInt, which rounds
                            ' halves to even; 128 gives CInt(50.196) = 50.
                            dailyConsumption(i) += CInt(Myprofiles(0).DimmingValue(interval) * 100 / 255.0) * duration
                        Else
                            dailyConsumption(i) += CInt(Myprofiles(0).DimmingValue(interval) * 100 / 255.0) * (nightMinutes - elapsed)
                        End If
                    Next
                    ' Dividing by nightMinutes * 100 turns percent-minutes into a fraction of full
                    ' power for that day.
                    dailyConsumption(i) /= nightMinutes * 100
                Next
                consumption = 0.0
                For i = 0 To dailyConsumption.Length - 1
                    consumption += dailyConsumption(i)
                Next
                consumption /= dailyConsumption.Length
            Else
                ' Fixed-time profile: the same clipping to nightMinutes is applied once to the
                ' stored durations, giving a single night's fraction.
                intervalCount = Myprofiles(0).IntervalNum And Not ProfileFile.MIDNIGHT_MSK
                For i = 0 To intervalCount - 1
                    If Not (i = intervalCount - 1) And Not nightFilled Then
                        intervalDuration = Myprofiles(0).MinuteDuration(i)
                        elapsed += Myprofiles(0).MinuteDuration(i)
                        If elapsed > nightMinutes Then
                            intervalDuration = Myprofiles(0).MinuteDuration(i) - (elapsed - nightMinutes)
                            elapsed = nightMinutes
                            nightFilled = True
                        End If
                        consumption += CInt(Myprofiles(0).DimmingValue(i) * 100 / 255.0) * intervalDuration
                    Else
                        consumption += CInt(Myprofiles(0).DimmingValue(i) * 100 / 255.0) * (nightMinutes - elapsed)
                    End If
                Next
                consumption /= nightMinutes * 100
            End If
        Else
            consumption = 1.0
        End If
        Return consumption
    End Function
#End Region
#End Region
#End Region

#Region " CLO Main Panel Management "
    ''' <summary>
    ''' Refresh repaints the button immediately instead of waiting for the next paint message.
    ''' </summary>
    Private Sub EnableCloModeButton(ByVal val As Boolean)
        cloModeButton.Enabled = val
        cloModeButton.Refresh()
    End Sub

#Region " Unmatched database version Flag Management "

    Private Sub SetDbUnmatchedFlag(ByVal val As Boolean)
        ' Only a change from unmatched to matched shows the restore message and rebuilds
        ' cloParamsTable.Products from productLines.
        If Not val And unmatchedDb Then
            MessageBox.Show(LanguageStrings.StrRestoreDb(LanguageStrings.CurrentLanguage), LanguageStrings.StrInformation(LanguageStrings.CurrentLanguage), MessageBoxButtons.OK, MessageBoxIcon.Information)
            cloParamsTable.Products = New CDictionary(Of UInt16, String)(productLines)
        End If
        unmatchedDb = val
        ' The version is copied only while matched and only when dbVersion is set; while unmatched
        ' each configuration keeps its previous DbVersion.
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
        ' The image follows the enabled state so a disabled button looks disabled, and Refresh
        ' shows the change at once.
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
