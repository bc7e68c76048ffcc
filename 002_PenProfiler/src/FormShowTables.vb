''' <summary>
''' Writes a plain-text listing through T that starts with the location read from the MainForm's
''' GetMyMappoint (latitude and longitude as degrees and minutes, then the UTC offset). It then
''' emits the day tables as C source: a "#define MAX_SAMPLES" line followed by "{...};" array
''' initializers. The first block has 122 entries per array, from GetMyDiff and
''' GetMyDeltaFromSunset. The second block has 366 entries per array, from Diff and Deltas. Every
''' value is turned into text with ToString, twelve to a line, so the output can be pasted into a C
''' file.
''' </summary>
Public Class FormShowTables
    
    ''' <summary>
    ''' The MainForm must already hold its data: each array must accept indices up to 121 for the
    ''' first block and 365 for the second, or the index calls fail partway through the listing.
    ''' </summary>
    Public Sub ShowTables(ByVal f As MainForm)
        Dim i, j As Integer

        '
        'Month Latitude Longitude Offset to UTC
        T.Clear()
        T.SelectedText = "Latitudine   : " & f.GetMyMappoint.LatitudeDegree.ToString & "  minutes: " & _
                         f.GetMyMappoint.LatitudeMinutes.ToString & vbCrLf
        T.SelectedText = "Longitudine  : " & f.GetMyMappoint.LongitudeDegree.ToString & "  minutes: " & _
                  f.GetMyMappoint.LongitudeMinutes.ToString & vbCrLf

        T.SelectedText = "Offset to UTC: " & f.GetMyMappoint.OffsetToUTC.ToString & vbCrLf & vbCrLf
        '
        '
        'PDF  & DFS
        T.SelectedText = "#define MAX_SAMPLES 122" & vbCrLf & vbCrLf
        T.SelectedText = "Diff[MAX_SAMPLES]={" & vbCrLf
        ' j is the array index and i only counts rows, so each pass writes indices j to j+11 and
        ' then advances j by 12.
        j = 0
        For i = 0 To 9
            T.SelectedText = f.GetMyDiff(j).ToString & ", " & _
                             f.GetMyDiff(j + 1).ToString & ", " & _
                             f.GetMyDiff(j + 2).ToString & ", " & _
                             f.GetMyDiff(j + 3).ToString & ", " & _
                             f.GetMyDiff(j + 4).ToString & ", " & _
                             f.GetMyDiff(j + 5).ToString & ", " & _
                             f.GetMyDiff(j + 6).ToString & ", " & _
                             f.GetMyDiff(j + 7).ToString & ", " & _
                             f.GetMyDiff(j + 8).ToString & ", " & _
                             f.GetMyDiff(j + 9).ToString & ", " & _
                             f.GetMyDiff(j + 10).ToString & ", " & _
                             f.GetMyDiff(j + 11).ToString & ", " & vbCrLf
            j += 12
        Next i
        ' The ten rows cover 10 × 12 = 120 values and leave j at 120, so this tail writes indices
        ' 120 and 121 and closes the initializer, giving the 122 entries the #define declares.
        T.SelectedText = f.GetMyDiff(j).ToString & ", " & _
                         f.GetMyDiff(j + 1).ToString & "};" & vbCrLf & vbCrLf
        '
        T.SelectedText = "DeltaFromSunset[MAX_SAMPLES]={" & vbCrLf
        j = 0
        For i = 0 To 9
            T.SelectedText = f.GetMyDeltaFromSunset(j).ToString & ", " & _
                             f.GetMyDeltaFromSunset(j + 1).ToString & ", " & _
                             f.GetMyDeltaFromSunset(j + 2).ToString & ", " & _
                             f.GetMyDeltaFromSunset(j + 3).ToString & ", " & _
                             f.GetMyDeltaFromSunset(j + 4).ToString & ", " & _
                             f.GetMyDeltaFromSunset(j + 5).ToString & ", " & _
                             f.GetMyDeltaFromSunset(j + 6).ToString & ", " & _
                             f.GetMyDeltaFromSunset(j + 7).ToString & ", " & _
                             f.GetMyDeltaFromSunset(j + 8).ToString & ", " & _
                             f.GetMyDeltaFromSunset(j + 9).ToString & ", " & _
                             f.GetMyDeltaFromSunset(j + 10).ToString & ", " & _
                             f.GetMyDeltaFromSunset(j + 11).ToString & ", " & vbCrLf
            j += 12
        Next i
        T.SelectedText = f.GetMyDeltaFromSunset(j).ToString & ", " & _
                         f.GetMyDeltaFromSunset(j + 1).ToString & "};" & vbCrLf & vbCrLf

        ' The blank lines separate the 122-entry block from the 366-entry block.
        T.SelectedText = vbCrLf & vbCrLf & vbCrLf
        '
        '
        'PDF  & DFS
        T.SelectedText = "#define MAX_SAMPLES 366" & vbCrLf & vbCrLf
        T.SelectedText = "Diff[MAX_SAMPLES]={" & vbCrLf
        j = 0
        ' Thirty rows of twelve make 360 values, leaving j at 360 for the tail.
        For i = 0 To 29
            T.SelectedText = f.Diff(j).ToString & ", " & _
                             f.Diff(j + 1).ToString & ", " & _
                             f.Diff(j + 2).ToString & ", " & _
                             f.Diff(j + 3).ToString & ", " & _
                             f.Diff(j + 4).ToString & ", " & _
                             f.Diff(j + 5).ToString & ", " & _
                             f.Diff(j + 6).ToString & ", " & _
                             f.Diff(j + 7).ToString & ", " & _
                             f.Diff(j + 8).ToString & ", " & _
                             f.Diff(j + 9).ToString & ", " & _
                             f.Diff(j + 10).ToString & ", " & _
                             f.Diff(j + 11).ToString & ", " & vbCrLf
            j += 12
        Next i
        ' Indices 360 to 365 complete the 366 entries; the last value takes "};" in place of the
        ' trailing comma.
        T.SelectedText = f.Diff(j).ToString & ", " & _
                         f.Diff(j + 1).ToString & ", " & _
                         f.Diff(j + 2).ToString & ", " & _
                         f.Diff(j + 3).ToString & ", " & _
                         f.Diff(j + 4).ToString & ", " & _
                         f.Diff(j + 5).ToString & "};" & vbCrLf & vbCrLf

        ' Deltas is laid out exactly like Diff above, with 30 rows of twelve and a six-value tail.
        T.SelectedText = "DeltaFormSubset[MAX_SAMPLES]={" & vbCrLf
        j = 0
        For i = 0 To 29
            T.SelectedText = f.Deltas(j).ToString & ", " & _
                             f.Deltas(j + 1).ToString & ", " & _
                             f.Deltas(j + 2).ToString & ", " & _
                             f.Deltas(j + 3).ToString & ", " & _
                             f.Deltas(j + 4).ToString & ", " & _
                             f.Deltas(j + 5).ToString & ", " & _
                             f.Deltas(j + 6).ToString & ", " & _
                             f.Deltas(j + 7).ToString & ", " & _
                             f.Deltas(j + 8).ToString & ", " & _
                             f.Deltas(j + 9).ToString & ", " & _
                             f.Deltas(j + 10).ToString & ", " & _
                             f.Deltas(j + 11).ToString & ", " & vbCrLf
            j += 12
        Next i
        T.SelectedText = f.Deltas(j).ToString & ", " & _
                         f.Deltas(j + 1).ToString & ", " & _
                         f.Deltas(j + 2).ToString & ", " & _
                         f.Deltas(j + 3).ToString & ", " & _
                         f.Deltas(j + 4).ToString & ", " & _
                         f.Deltas(j + 5).ToString & "};" & vbCrLf & vbCrLf
    End Sub

    ''' <summary>
    ''' InitializeComponent has to run before ShowTables, because it creates the form's
    ''' designer-defined controls that ShowTables writes to.
    ''' </summary>
    Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

    End Sub
End Class
