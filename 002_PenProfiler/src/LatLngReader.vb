' Builds a tabbed list of coordinate entries from the files in a folder and reports the entry a
' user clicks. LoadFolder makes one tab with a scrolling panel for each *.xml file and passes each
' panel to LoadFile. LoadFile reads its file line by line, turns each non-empty line into a
' LatLongItem and wires the item's click to Clicked. Clicked copies the clicked item's degrees,
' seconds and UTC value into a NewCoordinateEventArgs and raises MyValue, so listeners get the
' coordinates without touching the items.
Imports System.IO
Imports System.Windows.Forms.LinkLabel

Public Class LatLngReader

    Public Event MyValue As EventHandler(Of NewCoordinateEventArgs)

    ''' <summary>
    ''' Returns False as soon as one file fails to load, and the tabs built so far stay in place. A
    ''' missing folder is created, which gives no tabs and True.
    ''' </summary>
    Public Function LoadFolder(ByVal subfolder As String) As Boolean
        TabControl1.TabPages.Clear()
        Cursor.Current = Cursors.WaitCursor
        If Not Directory.Exists(subfolder) Then
            Directory.CreateDirectory(subfolder)
        End If
        Dim file As String
        Dim flowPanel As FlowLayoutPanel
        Dim tp As TabPage
        For Each file In Directory.GetFiles(subfolder, "*.xml")
            tp = New TabPage(Path.GetFileNameWithoutExtension(file))
            flowPanel = New FlowLayoutPanel
            flowPanel.Dock = DockStyle.Fill
            flowPanel.AutoScroll = True
            flowPanel.BackColor = Color.WhiteSmoke
            tp.Controls.Add(flowPanel)
            TabControl1.TabPages.Add(tp)

            If Not LoadFile(file, flowPanel) Then
                ' The wait cursor is reset on both exit paths, so a failed load does not leave it
                ' showing.
                Cursor.Current = Cursors.Default
                Return False
            End If
        Next
        Cursor.Current = Cursors.Default
        Return True
    End Function

    ''' <summary>
    ''' The first line must be an integer default UTC offset. Each later non-empty line must hold at
    ''' least three "&lt;/td&gt;"-separated fields: name, latitude and longitude. Any conversion or
    ''' index error returns False, and items added before the bad line stay in the panel.
    ''' </summary>
    Public Function LoadFile(ByVal filename As String, ByVal flowPanel As Control) As Boolean
        Dim sr As StreamReader
        Dim text As String
        Dim defaultUtc As Integer

        Try
            sr = New StreamReader(filename)
            defaultUtc = CInt(sr.ReadLine)

            ' Layout is suspended while the items are added, so the panel lays them out once at
            ' ResumeLayout.
            flowPanel.SuspendLayout()
            Dim myLatLongItem As LatLongItem
            While sr.Peek <> -1
                text = sr.ReadLine
                If text <> "" Then
                    Dim fields As String()
                    fields = Split(text, "</td>")
                    myLatLongItem = New LatLongItem
                    myLatLongItem.MyItem = fields(0)

                    Dim degreeParts As String()
                    degreeParts = Split(fields(1), "&deg;")
                    ' Example: "45&deg;30'N" gives degree 45 and seconds 30; without an N the
                    ' degree is negated.
                    If InStr(degreeParts(1), "N") Then
                        myLatLongItem.MyLatDegree = CInt(degreeParts(0))
                    Else
                        myLatLongItem.MyLatDegree = -CInt(degreeParts(0))
                    End If
                    Dim secondsParts As String()
                    secondsParts = Split(degreeParts(1), "'")
                    myLatLongItem.MyLatSeconds = CInt(secondsParts(0))

                    degreeParts = Split(fields(2), "&deg;")
                    ' Longitude follows the latitude rule but is keyed on E, so "12&deg;5'W" gives
                    ' degree -12 and seconds 5.
                    If InStr(degreeParts(1), "E") Then
                        myLatLongItem.MyLongDegree = CInt(degreeParts(0))
                    Else
                        myLatLongItem.MyLongDegree = -CInt(degreeParts(0))
                    End If
                    secondsParts = Split(degreeParts(1), "'")
                    myLatLongItem.MyLongSeconds = CInt(secondsParts(0))
                    ' The text after the longitude's apostrophe may carry an explicit offset. Nine
                    ' is the length of "</TO_UTC>", so Mid takes what follows that tag:
                    ' "...</TO_UTC>3" gives MyUTC -3. Without the tag, the negated file default is
                    ' used.
                    Dim posutc As Integer
                    posutc = InStr(secondsParts(1), "</TO_UTC>")
                    If posutc <> 0 Then
                        myLatLongItem.MyUTC = -CInt(Mid(secondsParts(1), posutc + 9))
                    Else
                        myLatLongItem.MyUTC = -defaultUtc
                    End If
                    AddHandler myLatLongItem.MyClick, AddressOf Clicked
                    flowPanel.Controls.Add(myLatLongItem)
                End If
            End While
            flowPanel.ResumeLayout(True)

        Catch ex As Exception
            Return False
        Finally
            ' Runs on success and on failure, so the file is closed even when parsing throws.
            If Not sr Is Nothing Then sr.Close()
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Only LatLongItem instances are subscribed here, so the cast holds for clicks wired by
    ''' LoadFile. The link event args are ignored.
    ''' </summary>
    Public Sub Clicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
        Dim LatChoice As LatLongItem
        LatChoice = CType(sender, LatLongItem)
        Dim evt As New NewCoordinateEventArgs(LatChoice.MyLatDegree, _
                                                            LatChoice.MyLatSeconds, _
                                                            LatChoice.MyLongDegree, _
                                                            LatChoice.MyLongSeconds, _
                                                            LatChoice.MyUTC)
        RaiseEvent MyValue(Me, evt)
    End Sub


End Class

''' <summary>
''' Carries one clicked coordinate; the values are fixed in the constructor.
''' </summary>
Public Class NewCoordinateEventArgs
    Inherits EventArgs
    Private _latdegree As Integer
    Private _latseconds As Integer
    Private _longdegree As Integer
    Private _longseconds As Integer
    Private _utcValue As Integer

    Public ReadOnly Property LatDegree() As Integer
        Get
            Return _latdegree
        End Get
    End Property
    Public ReadOnly Property LatSeconds() As Integer
        Get
            Return _latseconds
        End Get
    End Property
    Public ReadOnly Property LongDegree() As Integer
        Get
            Return _longdegree
        End Get
    End Property
    Public ReadOnly Property LongSeconds() As Integer
        Get
            Return _longseconds
        End Get
    End Property
    Public ReadOnly Property UtcValue() As Integer
        Get
            Return _utcValue
        End Get
    End Property
    Public Sub New(ByVal latdegree As Integer, ByVal latseconds As Integer, ByVal longdegree As Integer, ByVal longseconds As Integer, ByVal utcValue As Integer)
        _latdegree = latdegree
        _latseconds = latseconds
        _longdegree = longdegree
        _longseconds = longseconds
        _utcValue = utcValue
    End Sub
End Class
