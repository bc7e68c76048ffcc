' Implements a horizontal control with five draggable markers, P1 to P5, that split its free width
' into six percentage shares. Pressing a marker records the grip offset. Each move clamps the
' requested left edge and repositions the marker through its RedrawPn routine, which pushes
' overlapped neighbours aside. CalculateGaps then turns the five left edges into six shares, and
' RaiseEventScrolling reports them when they differ; release recomputes them and raises Changed.
' The Gap setters step a marker rightwards until a share falls to a requested value, and resizing
' rescales marker offsets so the shares survive a width change.
Imports System.Runtime.InteropServices

Public Class Mtrackbar6
    ''' <summary>
    ''' Win32 SendMessage, called by the RedrawPn routines to switch marker painting off and on and
    ''' to read and write an event mask around each repositioning.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="SendMessageA", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)> _
    Public Shared Function SendMessage(ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    End Function


    ''' <summary>
    ''' With wParam 0 painting of the target window is suspended, and with 1 it is resumed; each
    ''' RedrawPn pairs the two around its moves.
    ''' </summary>
    Const WM_SETREDRAW As Integer = &HB

    Const WM_USER As Integer = &H400
    ''' <summary>
    ''' Get and set event-mask messages, built as offsets from WM_USER; each RedrawPn reads a mask
    ''' before moving markers and writes it back afterwards.
    ''' </summary>
    Const EM_GETEVENTMASK As Integer = (WM_USER + 59)

    Const EM_SETEVENTMASK As Integer = (WM_USER + 69)

    ''' <summary>
    ''' True from a press on any marker until its release; one flag serves all five markers, so
    ''' every MouseMove handler ignores motion while no button is held.
    ''' </summary>
    Dim Dragging As Boolean

    ''' <summary>
    ''' Distance from the cursor to the grabbed marker's left edge at press time, added to each
    ''' later cursor X so the marker keeps its grip point instead of snapping its left edge to the
    ''' cursor.
    ''' </summary>
    Private correctionx As Long


    ''' <summary>
    ''' Raised on every mouse release with the six shares, whether or not they changed during the
    ''' drag.
    ''' </summary>
    Public Event Changed(ByVal sender As Mtrackbar6, ByVal gap1 As Integer, ByVal gap2 As Integer, ByVal gap3 As Integer, ByVal gap4 As Integer, ByVal gap5 As Integer, ByVal gap6 As Integer)

    ''' <summary>
    ''' Raised while dragging through RaiseEventScrolling, which suppresses repeats; the Gap2 setter
    ''' raises it directly.
    ''' </summary>
    Public Event Scrolling(ByVal sender As Mtrackbar6, ByVal gap1 As Integer, ByVal gap2 As Integer, ByVal gap3 As Integer, ByVal gap4 As Integer, ByVal gap5 As Integer, ByVal gap6 As Integer)


    ''' <summary>
    ''' Cached shares mGap1 to mGap6 are written only by CalculateGaps.
    ''' </summary>
    Dim mGap1 As Integer

    Public Property Gap1() As Integer
        Get
            ' Each getter recomputes from the current marker positions, so the value reflects any
            ' move or resize since the last drag.
            CalculateGaps()
            Return mGap1
        End Get
        Set(ByVal value As Integer)

        End Set
    End Property


    Dim mGap2 As Integer

    Public Property Gap2() As Integer
        Get
            CalculateGaps()
            Return mGap2
        End Get
        Set(ByVal value As Integer)


            ' P1 restarts at its rest position and steps right 2 pixels at a time. Moving P1 alone
            ' raises the first boundary while the second stays put, so mGap2 shrinks and mGap1
            ' grows. The loop ends only once mGap2 is at or below value. P1 is moved directly
            ' rather than through RedrawP1, so P2 is never pushed here. With 242 pixels of travel
            ' each step is about 0.83 percent.
            P1.Left = P1RiposoDX()
            Do
                CalculateGaps()
                If (mGap2 > value) Then
                    P1.Left += 2
                Else
                    Exit Do
                End If


            Loop

            ' Raised with the freshly computed shares, bypassing the change check in
            ' RaiseEventScrolling.
            RaiseEvent Scrolling(Me, mGap1, mGap2, mGap3, mGap4, mGap5, mGap6)
            RaiseEvent Scrolling(Me, mGap1, mGap2, mGap3, mGap4, mGap5, mGap6)
            RaiseEvent Scrolling(Me, mGap1, mGap2, mGap3, mGap4, mGap5, mGap6)


        End Set
    End Property

    Dim mGap3 As Integer

    Public Property Gap3() As Integer
        Get
            CalculateGaps()
            Return mGap3
        End Get
        Set(ByVal value As Integer)


            ' Same search one marker along: P2 restarts at its rest position and steps right until
            ' mGap3, the share between P2 and P3, falls to value.
            P2.Left = P2RiposoDX()
            Do
                CalculateGaps()
                If (mGap3 > value) Then
                    P2.Left += 2
                Else
                    Exit Do
                End If
            Loop

        End Set
    End Property
    Dim mGap4 As Integer

    Public Property Gap4() As Integer
        Get
            CalculateGaps()
            Return mGap4
        End Get
        Set(ByVal value As Integer)

            ' P3 restarts at rest and steps right until mGap4, the share between P3 and P4, falls
            ' to value.
            P3.Left = P3RiposoDX()
            Do
                CalculateGaps()
                If (mGap4 > value) Then
                    P3.Left += 2
                Else
                    Exit Do
                End If
            Loop
        End Set
    End Property
    Dim mGap5 As Integer

    Public Property Gap5() As Integer
        Get
            CalculateGaps()
            Return mGap5
        End Get
        Set(ByVal value As Integer)

            ' P4 restarts at rest and steps right until mGap5, the share between P4 and P5, falls
            ' to value.
            P4.Left = P4RiposoDX()

            Do
                CalculateGaps()
                If (mGap5 > value) Then
                    P4.Left += 2
                Else
                    Exit Do
                End If


            Loop
        End Set
    End Property


    Dim mGap6 As Integer

    Public Property Gap6() As Integer
        Get
            CalculateGaps()
            Return mGap6
        End Get
        Set(ByVal value As Integer)
            ' mGap6 is 100 minus P5's position, so stepping P5 right lowers it directly until it
            ' falls to value.
            P5.Left = P5RiposoDX()
            Do
                CalculateGaps()
                If (mGap6 > value) Then
                    P5.Left += 2
                Else
                    Exit Do
                End If


            Loop

        End Set
    End Property


    Dim mNiddleMarginTop As Integer

    ''' <summary>
    ''' Sets the Top of all five markers.
    ''' </summary>
    Public Property NiddleMarginTop() As Integer

        Get
            ' The getter reads P1's Top, so the field only mirrors P1 rather than being the source
            ' of the value.
            mNiddleMarginTop = P1.Top
            Return mNiddleMarginTop
        End Get
        Set(ByVal value As Integer)
            Me.P1.Top = value
            Me.P2.Top = value
            Me.P3.Top = value
            Me.P4.Top = value
            Me.P5.Top = value
            mNiddleMarginTop = value
        End Set

    End Property


    ''' <summary>
    ''' Margin in pixels at both ends, default 4; it bounds every marker's travel and is subtracted
    ''' twice in WInterval.
    ''' </summary>
    Dim mNiddleMarginLeft As Integer = 4

    ' The width the markers were last laid out for, 0 before the first sizing.
    Dim mWidth As Integer


    Public Property NiddleMarginLeft() As Integer
        Get

            Return mNiddleMarginLeft
        End Get
        Set(ByVal value As Integer)
            ' RedrawP1 runs before the field is stored; it puts P1 at the new margin and pushes
            ' later markers right only when value lies right of P1's current left.
            Me.RedrawP1(value)

            mNiddleMarginLeft = value

        End Set
    End Property


  
    ''' <summary>
    ''' Free travel in pixels: width less both margins and all five marker widths. Every position
    ''' percentage divides a marker's offset from rest by this. Example: width 300, margin 4,
    ''' markers 10 wide gives 300 - 8 - 50 = 242.
    ''' </summary>
    Private Function WInterval() As Long
        Return Me.Width - NiddleMarginLeft - NiddleMarginLeft - P1.Width - P2.Width - P3.Width - P4.Width - P5.Width
    End Function


    ''' <summary>
    ''' Called on press. Cursor and pic.Left are both in this control's client coordinates, so the
    ''' difference is the grip offset.
    ''' </summary>
    Private Sub calculateCorrection(ByVal pic As PictureBox)

        Dim point As Point
        point = Me.PointToClient(Cursor.Position)
        correctionx = pic.Left - point.X
    End Sub

    ''' <summary>
    ''' Rest positions are the leftmost left edge of each marker with all earlier markers packed
    ''' against the left margin. With margin 4 and 10-pixel markers they are 4, 14, 24, 34 and 44.
    ''' </summary>
    Private Function P1RiposoDX() As Long
        Return Me.NiddleMarginLeft
    End Function
    Private Function P2RiposoDX() As Long
        Return Me.NiddleMarginLeft + P1.Width
    End Function
    Private Function P3RiposoDX() As Long
        Return Me.NiddleMarginLeft + P1.Width + P2.Width
    End Function
    Private Function P4RiposoDX() As Long
        Return Me.NiddleMarginLeft + P1.Width + P2.Width + P3.Width
    End Function
    Private Function P5RiposoDX() As Long
        Return Me.NiddleMarginLeft + P1.Width + P2.Width + P3.Width + P4.Width
    End Function


    ''' <summary>
    ''' Max positions are the rightmost left edge with all later markers packed against the right
    ''' margin. Each MaxDX minus its RiposoDX equals WInterval, so all five share one travel length.
    ''' Example with width 300: P1MaxDX is 300 - 4 - 50 = 246, and 246 - 4 = 242.
    ''' </summary>
    Private Function P1MaxDX() As Long
        Return Me.Width - NiddleMarginLeft - P1.Width - P2.Width - P3.Width - P4.Width - P5.Width
    End Function
    Private Function P2MaxDX() As Long
        Return Me.Width - NiddleMarginLeft - P2.Width - P3.Width - P4.Width - P5.Width
    End Function
    Private Function P3MaxDX() As Long
        Return Me.Width - NiddleMarginLeft - P3.Width - P4.Width - P5.Width
    End Function

    Private Function P4MaxDX() As Long
        Return Me.Width - NiddleMarginLeft - P4.Width - P5.Width
    End Function

    Private Function P5MaxDX() As Long
        Return Me.Width - NiddleMarginLeft - P5.Width
    End Function


    ''' <summary>
    ''' Starts a drag. The grip offset is taken before any move, so the first MouseMove leaves P1
    ''' where it was.
    ''' </summary>
    Private Sub P1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles P1.MouseDown
        Dragging = True
        calculateCorrection(P1)
    End Sub

    Private Sub P1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles P1.MouseMove
        If Dragging = True Then


            Dim point As Point
            ' Cursor.Position is in screen coordinates and is converted to client space; adding
            ' correctionx turns the cursor X into the requested left edge.
            point = Me.PointToClient(Cursor.Position)
            point.X += correctionx
            ' Clamps to the right limit first and to the margin second. Because the margin test
            ' runs last, the margin wins when the control is too narrow for both.
            If (point.X > P1ClippingDx()) Then
                point.X = P1ClippingDx()
            End If
            If (point.X < mNiddleMarginLeft) Then
                point.X = mNiddleMarginLeft
            End If
                RedrawP1(point.X)
                CalculateGaps()
                RaiseEventScrolling()

        End If

    End Sub

    ''' <summary>
    ''' Right limit for P1's left edge while dragging leaves room for P2 to P5, the margin and a
    ''' fixed 10 pixels. With 10-pixel markers and width 300 this is 300 - 4 - 10 - 40 = 246, equal
    ''' to P1MaxDX.
    ''' </summary>
    Private Function P1ClippingDx() As Long
        Return Me.Width - mNiddleMarginLeft - 10 - P2.Width - P3.Width - P4.Width - P5.Width

    End Function

    ''' <summary>
    ''' Moves P1 to new_x while painting of all five markers is suspended, then repaints them and
    ''' the control together so intermediate positions are not drawn.
    ''' </summary>
    Private Sub RedrawP1(ByVal new_x As Long)
        Dim oldeventmask As IntPtr

        oldeventmask = IntPtr.Zero
        SendMessage(P1.Handle, WM_SETREDRAW, 0, IntPtr.Zero)
        oldeventmask = SendMessage(P1.Handle, EM_GETEVENTMASK, 0, 0)

        SendMessage(P2.Handle, WM_SETREDRAW, 0, IntPtr.Zero)
        oldeventmask = SendMessage(P2.Handle, EM_GETEVENTMASK, 0, 0)

        SendMessage(P3.Handle, WM_SETREDRAW, 0, IntPtr.Zero)
        oldeventmask = SendMessage(P3.Handle, EM_GETEVENTMASK, 0, 0)

        SendMessage(P4.Handle, WM_SETREDRAW, 0, IntPtr.Zero)
        oldeventmask = SendMessage(P4.Handle, EM_GETEVENTMASK, 0, 0)

        SendMessage(P5.Handle, WM_SETREDRAW, 0, IntPtr.Zero)
        oldeventmask = SendMessage(P5.Handle, EM_GETEVENTMASK, 0, 0)

        ' Pushing happens only when P1 moves right. Each later marker is compared with where it
        ' would sit packed behind the new P1 and moved there only if it overlaps. Example: P1 at
        ' 4, width 10, P2 at 20, new_x 15 gives 25 > 20, so P2 moves to 25. These tests read the
        ' old P1.Left, so they must run before P1.Left is assigned.
        If new_x > P1.Left And new_x + P1.Width > P2.Left Then P2.Left = new_x + P1.Width
        If new_x > P1.Left And new_x + P1.Width + P2.Width > P3.Left Then P3.Left = P2.Width + new_x + P1.Width
        If new_x > P1.Left And new_x + P1.Width + P2.Width + P3.Width > P4.Left Then P4.Left = P3.Width + P2.Width + new_x + P1.Width
        If new_x > P1.Left And new_x + P1.Width + P2.Width + P3.Width + P4.Width > P5.Left Then P5.Left = P4.Width + P3.Width + P2.Width + new_x + P1.Width

        P1.Left = new_x

        ' Writes the saved mask back and resumes painting on each marker; the Refresh calls below
        ' then force the repaint.
        SendMessage(P1.Handle, EM_SETEVENTMASK, 0, oldeventmask)
        SendMessage(P1.Handle, WM_SETREDRAW, 1, IntPtr.Zero)


        SendMessage(P2.Handle, EM_SETEVENTMASK, 0, oldeventmask)
        SendMessage(P2.Handle, WM_SETREDRAW, 1, IntPtr.Zero)

        SendMessage(P3.Handle, EM_SETEVENTMASK, 0, oldeventmask)
        SendMessage(P3.Handle, WM_SETREDRAW, 1, IntPtr.Zero)

        SendMessage(P4.Handle, EM_SETEVENTMASK, 0, oldeventmask)
        SendMessage(P4.Handle, WM_SETREDRAW, 1, IntPtr.Zero)

        SendMessage(P5.Handle, EM_SETEVENTMASK, 0, oldeventmask)
        SendMessage(P5.Handle, WM_SETREDRAW, 1, IntPtr.Zero)

        P1.Refresh()

        P2.Refresh()
        P3.Refresh()
        P4.Refresh()
        P5.Refresh()
        Me.Refresh()
    End Sub


    ''' <summary>
    ''' Ends the drag and recomputes shares from the final positions. A last Scrolling is raised
    ''' only if the shares moved since the previous one; Changed is always raised.
    ''' </summary>
    Private Sub P1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles P1.MouseUp
        Dragging = False


        CalculateGaps()

        RaiseEventScrolling()

        RaiseEvent Changed(Me, mGap1, mGap2, mGap3, mGap4, mGap5, mGap6)
    End Sub
    Private Sub P2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles P2.MouseDown
        Dragging = True
        calculateCorrection(P2)
    End Sub
    Private Sub P2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles P2.MouseMove
        If Dragging = True Then

            Dim point As Point
            point = Me.PointToClient(Cursor.Position)
            point.X += correctionx
            If (point.X > P2ClippingDx()) Then
                point.X = P2ClippingDx()
            End If
            If (point.X < mNiddleMarginLeft) Then
                point.X = mNiddleMarginLeft
            End If
            ' P2 may not go further left than the margin plus P1's width. This overrides the
            ' margin check above and keeps a pushed P1 at or right of the margin.
            If (point.X < P1.Width + mNiddleMarginLeft) Then
                point.X = P1.Width + mNiddleMarginLeft
            End If
                RedrawP2(point.X)
                CalculateGaps()
                RaiseEventScrolling()

        End If

    End Sub

    ''' <summary>
    ''' Leaves room only for P3 to P5, so P2 can come closer to the right edge than P1.
    ''' </summary>
    Private Function P2ClippingDx() As Long
        Return Me.Width - mNiddleMarginLeft - 10 - P3.Width - P4.Width - P5.Width

    End Function

    ''' <summary>
    ''' Same suspended-paint move as RedrawP1, but here neighbours on both sides may be pushed.
    ''' </summary>
    Private Sub RedrawP2(ByVal new_x As Long)

        Dim oldeventmask As IntPtr

        oldeventmask = IntPtr.Zero
        SendMessage(P1.Handle, WM_SETREDRAW, 0, IntPtr.Zero)
        oldeventmask = SendMessage(P1.Handle, EM_GETEVENTMASK, 0, 0)

        SendMessage(P2.Handle, WM_SETREDRAW, 0, IntPtr.Zero)
        oldeventmask = SendMessage(P2.Handle, EM_GETEVENTMASK, 0, 0)

        SendMessage(P3.Handle, WM_SETREDRAW, 0, IntPtr.Zero)
        oldeventmask = SendMessage(P3.Handle, EM_GETEVENTMASK, 0, 0)

        SendMessage(P4.Handle, WM_SETREDRAW, 0, IntPtr.Zero)
        oldeventmask = SendMessage(P4.Handle, EM_GETEVENTMASK, 0, 0)

        SendMessage(P5.Handle, WM_SETREDRAW, 0, IntPtr.Zero)
        oldeventmask = SendMessage(P5.Handle, EM_GETEVENTMASK, 0, 0)

        ' Rightward pushes of P3 to P5 work as in RedrawP1 and apply only when P2 moves right.
        If new_x > P2.Left And new_x + P2.Width > P3.Left Then P3.Left = new_x + P2.Width
        If new_x > P2.Left And new_x + P2.Width + P3.Width > P4.Left Then P4.Left = P3.Width + new_x + P2.Width
        If new_x > P2.Left And new_x + P2.Width + P3.Width + P4.Width > P5.Left Then P5.Left = P4.Width + P3.Width + new_x + P2.Width
        ' Leftward push: if the new P2 overlaps P1, P1 moves left by the overlap and ends exactly
        ' P1.Width before new_x. Example: P1 at 30, width 10, new_x 35 gives 30 - (40 - 35) = 25.
        ' This test runs in either direction.
        If new_x < P1.Left + P1.Width Then
            P1.Left = P1.Left - (P1.Left + P1.Width - new_x)
        End If

        P2.Left = new_x

        SendMessage(P1.Handle, EM_SETEVENTMASK, 0, oldeventmask)
        SendMessage(P1.Handle, WM_SETREDRAW, 1, IntPtr.Zero)


        SendMessage(P2.Handle, EM_SETEVENTMASK, 0, oldeventmask)
        SendMessage(P2.Handle, WM_SETREDRAW, 1, IntPtr.Zero)

        SendMessage(P3.Handle, EM_SETEVENTMASK, 0, oldeventmask)
        SendMessage(P3.Handle, WM_SETREDRAW, 1, IntPtr.Zero)

        SendMessage(P4.Handle, EM_SETEVENTMASK, 0, oldeventmask)
        SendMessage(P4.Handle, WM_SETREDRAW, 1, IntPtr.Zero)
        SendMessage(P5.Handle, EM_SETEVENTMASK, 0, oldeventmask)
        SendMessage(P5.Handle, WM_SETREDRAW, 1, IntPtr.Zero)

        P1.Refresh()

        P2.Refresh()
        P3.Refresh()
        P4.Refresh()
        P5.Refresh()
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Same release sequence as P1: recompute, Scrolling only if changed, then Changed.
    ''' </summary>
    Private Sub P2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles P2.MouseUp
        Dragging = False
        CalculateGaps()
        RaiseEventScrolling()
        RaiseEvent Changed(Me, mGap1, mGap2, mGap3, mGap4, mGap5, mGap6)
    End Sub
    Private Sub P3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles P3.MouseDown
        Dragging = True
        calculateCorrection(P3)
    End Sub
    Private Sub P3_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles P3.MouseMove
        If Dragging = True Then


            Dim point As Point
            point = Me.PointToClient(Cursor.Position)
            point.X += correctionx
            If (point.X > P3ClippingDx()) Then
                point.X = P3ClippingDx()
            End If
            If (point.X < mNiddleMarginLeft) Then
                point.X = mNiddleMarginLeft
            End If
            ' Lower bound packs P1 and P2 against the margin, so the leftward cascade in RedrawP3
            ' cannot push either past it.
            If (point.X < P1.Width + P2.Width + mNiddleMarginLeft) Then
                point.X = P1.Width + P2.Width + mNiddleMarginLeft
            End If
            RedrawP3(point.X)
            CalculateGaps()
            RaiseEventScrolling()

        End If

    End Sub

    ''' <summary>
    ''' Leaves room for P4 and P5 only.
    ''' </summary>
    Private Function P3ClippingDx() As Long
        Return Me.Width - mNiddleMarginLeft - 10 - P4.Width - P5.Width

    End Function

    Private Sub RedrawP3(ByVal new_x As Long)

        Dim oldeventmask As IntPtr

        oldeventmask = IntPtr.Zero
        SendMessage(P1.Handle, WM_SETREDRAW, 0, IntPtr.Zero)
        oldeventmask = SendMessage(P1.Handle, EM_GETEVENTMASK, 0, 0)

        SendMessage(P2.Handle, WM_SETREDRAW, 0, IntPtr.Zero)
        oldeventmask = SendMessage(P2.Handle, EM_GETEVENTMASK, 0, 0)

        SendMessage(P3.Handle, WM_SETREDRAW, 0, IntPtr.Zero)
        oldeventmask = SendMessage(P3.Handle, EM_GETEVENTMASK, 0, 0)

        SendMessage(P4.Handle, WM_SETREDRAW, 0, IntPtr.Zero)
        oldeventmask = SendMessage(P4.Handle, EM_GETEVENTMASK, 0, 0)

        SendMessage(P5.Handle, WM_SETREDRAW, 0, IntPtr.Zero)
        oldeventmask = SendMessage(P5.Handle, EM_GETEVENTMASK, 0, 0)


        If new_x > P3.Left And new_x + P3.Width > P4.Left Then P4.Left = new_x + P3.Width
        If new_x > P3.Left And new_x + P3.Width + P4.Width > P5.Left Then P5.Left = P4.Width + new_x + P3.Width
        ' Leftward cascade: P2 is moved to abut new_x, and P1 is moved to abut P2 only if that
        ' leaves them overlapping. The chain stops at the first marker with room.
        If new_x < P2.Left + P2.Width Then
            P2.Left = P2.Left - (P2.Left + P2.Width - new_x)
            If P2.Left < P1.Left + P1.Width Then
                P1.Left = P1.Left - (P1.Left + P1.Width - P2.Left)
            End If
        End If

        P3.Left = new_x

        SendMessage(P1.Handle, EM_SETEVENTMASK, 0, oldeventmask)
        SendMessage(P1.Handle, WM_SETREDRAW, 1, IntPtr.Zero)


        SendMessage(P2.Handle, EM_SETEVENTMASK, 0, oldeventmask)
        SendMessage(P2.Handle, WM_SETREDRAW, 1, IntPtr.Zero)

        SendMessage(P3.Handle, EM_SETEVENTMASK, 0, oldeventmask)
        SendMessage(P3.Handle, WM_SETREDRAW, 1, IntPtr.Zero)

        SendMessage(P4.Handle, EM_SETEVENTMASK, 0, oldeventmask)
        SendMessage(P4.Handle, WM_SETREDRAW, 1, IntPtr.Zero)
        SendMessage(P5.Handle, EM_SETEVENTMASK, 0, oldeventmask)
        SendMessage(P5.Handle, WM_SETREDRAW, 1, IntPtr.Zero)

        P1.Refresh()
        P2.Refresh()

        P3.Refresh()
        P4.Refresh()
        P5.Refresh()
        Me.Refresh()
    End Sub

    Private Sub P3_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles P3.MouseUp
        Dragging = False
        CalculateGaps()
        RaiseEventScrolling()
        RaiseEvent Changed(Me, mGap1, mGap2, mGap3, mGap4, mGap5, mGap6)
    End Sub
    Private Sub P4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles P4.MouseDown
        Dragging = True
        calculateCorrection(P4)
    End Sub
    Private Sub P4_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles P4.MouseMove
        If Dragging = True Then


            Dim point As Point
            point = Me.PointToClient(Cursor.Position)
            point.X += correctionx
            If (point.X > P4ClippingDx()) Then
                point.X = P4ClippingDx()
            End If
            If (point.X < mNiddleMarginLeft) Then
                point.X = mNiddleMarginLeft
            End If
            ' Lower bound packs P1 to P3 against the margin, so the three-level cascade in
            ' RedrawP4 stays inside it.
            If (point.X < P1.Width + P2.Width + P3.Width + mNiddleMarginLeft) Then
                point.X = P1.Width + P2.Width + P3.Width + mNiddleMarginLeft
            End If
            RedrawP4(point.X)
            CalculateGaps()
            RaiseEventScrolling()

        End If

    End Sub

    ''' <summary>
    ''' Leaves room for P5 only.
    ''' </summary>
    Private Function P4ClippingDx() As Long
        Return Me.Width - mNiddleMarginLeft - 10 - P5.Width

    End Function

    Private Sub RedrawP4(ByVal new_x As Long)
        Dim oldeventmask As IntPtr

        oldeventmask = IntPtr.Zero
        SendMessage(P1.Handle, WM_SETREDRAW, 0, IntPtr.Zero)
        oldeventmask = SendMessage(P1.Handle, EM_GETEVENTMASK, 0, 0)

        SendMessage(P2.Handle, WM_SETREDRAW, 0, IntPtr.Zero)
        oldeventmask = SendMessage(P2.Handle, EM_GETEVENTMASK, 0, 0)

        SendMessage(P3.Handle, WM_SETREDRAW, 0, IntPtr.Zero)
        oldeventmask = SendMessage(P3.Handle, EM_GETEVENTMASK, 0, 0)

        SendMessage(P4.Handle, WM_SETREDRAW, 0, IntPtr.Zero)
        oldeventmask = SendMessage(P4.Handle, EM_GETEVENTMASK, 0, 0)

        SendMessage(P5.Handle, WM_SETREDRAW, 0, IntPtr.Zero)
        oldeventmask = SendMessage(P5.Handle, EM_GETEVENTMASK, 0, 0)


        ' Only P5 lies to the right, so the rightward push is a single test.
        If new_x > P4.Left And new_x + P4.Width > P5.Left Then P5.Left = new_x + P4.Width
        ' Three-level leftward cascade. Each earlier marker shifts just enough to abut the next
        ' and is tested only if the one after it moved.
        If new_x < P3.Left + P3.Width Then
            P3.Left = P3.Left - (P3.Left + P3.Width - new_x)
            If P3.Left < P2.Left + P2.Width Then
                P2.Left = P2.Left - (P2.Left + P2.Width - P3.Left)
                If P2.Left < P1.Left + P1.Width Then
                    P1.Left = P1.Left - (P1.Left + P1.Width - P2.Left)
                End If
            End If
        End If

        P4.Left = new_x

        SendMessage(P1.Handle, EM_SETEVENTMASK, 0, oldeventmask)
        SendMessage(P1.Handle, WM_SETREDRAW, 1, IntPtr.Zero)


        SendMessage(P2.Handle, EM_SETEVENTMASK, 0, oldeventmask)
        SendMessage(P2.Handle, WM_SETREDRAW, 1, IntPtr.Zero)

        SendMessage(P3.Handle, EM_SETEVENTMASK, 0, oldeventmask)
        SendMessage(P3.Handle, WM_SETREDRAW, 1, IntPtr.Zero)

        SendMessage(P4.Handle, EM_SETEVENTMASK, 0, oldeventmask)
        SendMessage(P4.Handle, WM_SETREDRAW, 1, IntPtr.Zero)
        SendMessage(P5.Handle, EM_SETEVENTMASK, 0, oldeventmask)
        SendMessage(P5.Handle, WM_SETREDRAW, 1, IntPtr.Zero)

        P1.Refresh()
        P2.Refresh()
        P3.Refresh()
        P4.Refresh()

        P5.Refresh()
        Me.Refresh()
    End Sub

    Private Sub P4_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles P4.MouseUp
        Dragging = False
        CalculateGaps()
        RaiseEventScrolling()
        RaiseEvent Changed(Me, mGap1, mGap2, mGap3, mGap4, mGap5, mGap6)
    End Sub
    Private Sub P5_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles P5.MouseDown
        Dragging = True
        calculateCorrection(P5)
    End Sub
    Private Sub P5_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles P5.MouseMove
        If Dragging = True Then


            Dim point As Point
            point = Me.PointToClient(Cursor.Position)
            point.X += correctionx
            If (point.X > P5ClippingDx()) Then
                point.X = P5ClippingDx()
            End If
            If (point.X < mNiddleMarginLeft) Then
                point.X = mNiddleMarginLeft
            End If
            ' Lower bound packs P1 to P4 against the margin.
            If (point.X < P1.Width + P2.Width + P3.Width + P4.Width + mNiddleMarginLeft) Then
                point.X = P1.Width + P2.Width + P3.Width + P4.Width + mNiddleMarginLeft
            End If
            RedrawP5(point.X)
            CalculateGaps()
            RaiseEventScrolling()

        End If

    End Sub

    ''' <summary>
    ''' P5 has nothing to its right, so its limit is just the margin and the fixed 10 pixels.
    ''' </summary>
    Private Function P5ClippingDx() As Long
        Return Me.Width - mNiddleMarginLeft - 10
    End Function
    Private Sub RedrawP5(ByVal new_x As Long)

        Dim oldeventmask As IntPtr

        oldeventmask = IntPtr.Zero
        SendMessage(P1.Handle, WM_SETREDRAW, 0, IntPtr.Zero)
        oldeventmask = SendMessage(P1.Handle, EM_GETEVENTMASK, 0, 0)

        SendMessage(P2.Handle, WM_SETREDRAW, 0, IntPtr.Zero)
        oldeventmask = SendMessage(P2.Handle, EM_GETEVENTMASK, 0, 0)

        SendMessage(P3.Handle, WM_SETREDRAW, 0, IntPtr.Zero)
        oldeventmask = SendMessage(P3.Handle, EM_GETEVENTMASK, 0, 0)

        SendMessage(P4.Handle, WM_SETREDRAW, 0, IntPtr.Zero)
        oldeventmask = SendMessage(P4.Handle, EM_GETEVENTMASK, 0, 0)

        SendMessage(P5.Handle, WM_SETREDRAW, 0, IntPtr.Zero)
        oldeventmask = SendMessage(P5.Handle, EM_GETEVENTMASK, 0, 0)

        ' P5 can only push leftwards. The four-level cascade shifts each earlier marker just
        ' enough to abut the next and stops at the first one not overlapped.
        If new_x < P4.Left + P4.Width Then
            P4.Left = P4.Left - (P4.Left + P4.Width - new_x)
            If P4.Left < P3.Left + P3.Width Then
                P3.Left = P3.Left - (P3.Left + P3.Width - P4.Left)
                If P3.Left < P2.Left + P2.Width Then
                    P2.Left = P2.Left - (P2.Left + P2.Width - P3.Left)
                    If P2.Left < P1.Left + P1.Width Then
                        P1.Left = P1.Left - (P1.Left + P1.Width - P2.Left)

                    End If
                End If
            End If
        End If


        P5.Left = new_x

        SendMessage(P1.Handle, EM_SETEVENTMASK, 0, oldeventmask)
        SendMessage(P1.Handle, WM_SETREDRAW, 1, IntPtr.Zero)

        SendMessage(P2.Handle, EM_SETEVENTMASK, 0, oldeventmask)
        SendMessage(P2.Handle, WM_SETREDRAW, 1, IntPtr.Zero)

        SendMessage(P3.Handle, EM_SETEVENTMASK, 0, oldeventmask)
        SendMessage(P3.Handle, WM_SETREDRAW, 1, IntPtr.Zero)

        SendMessage(P4.Handle, EM_SETEVENTMASK, 0, oldeventmask)
        SendMessage(P4.Handle, WM_SETREDRAW, 1, IntPtr.Zero)
        SendMessage(P5.Handle, EM_SETEVENTMASK, 0, oldeventmask)

        SendMessage(P5.Handle, WM_SETREDRAW, 1, IntPtr.Zero)

        P1.Refresh()
        P2.Refresh()
        P3.Refresh()
        P4.Refresh()
        P5.Refresh()
        Me.Refresh()
    End Sub


    Private Sub P5_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles P5.MouseUp
        Dragging = False
        CalculateGaps()
        RaiseEventScrolling()
        RaiseEvent Changed(Me, mGap1, mGap2, mGap3, mGap4, mGap5, mGap6)
    End Sub

    ''' <summary>
    ''' Converts the five left edges into six shares. Each marker first gets a position from 0 to
    ''' 100 along the common travel. The shares are then the differences between consecutive
    ''' positions, the first measured from 0 and the last up to 100.
    ''' </summary>
    Private Sub CalculateGaps()


        Dim gap1 As Integer
        Dim gap2 As Integer
        Dim gap3 As Integer
        Dim gap4 As Integer
        Dim gap5 As Integer

        ' At or before rest counts as exactly 0 and at or past the max as exactly 100, so end
        ' positions skip the arithmetic.
        If P1.Left <= P1RiposoDX() Then
            gap1 = 0
        ElseIf P1.Left >= P1MaxDX() Then
            gap1 = 100
        Else
            ' The offset over the travel is taken as a percentage, 0.90 is added, and the Double
            ' is rounded to the nearest whole number when stored in the Integer. Example: travel
            ' 242 and offset 50 give 20.66 + 0.9 = 21.56, stored as 22. The clamps keep the result
            ' within 0 to 100.
            Dim dx As Double
            dx = P1.Left - P1RiposoDX()
            dx = dx / WInterval()
            dx = dx * 100
            dx += 0.90
            If dx > 100 Then dx = 100
            If dx < 0 Then dx = 0
            gap1 = dx
        End If

        If P2.Left <= P2RiposoDX() Then
            gap2 = 0
        ElseIf P2.Left >= P2MaxDX() Then
            gap2 = 100
        Else
            Dim dx As Double
            dx = P2.Left - P2RiposoDX()
            dx = dx / WInterval()
            dx = dx * 100
            dx += 0.90
            If dx > 100 Then dx = 100
            If dx < 0 Then dx = 0
            gap2 = dx
        End If

        If P3.Left <= P3RiposoDX() Then
            gap3 = 0
        ElseIf P3.Left >= P3MaxDX() Then
            gap3 = 100
        Else
            Dim dx As Double
            dx = P3.Left - P3RiposoDX()
            dx = dx / WInterval()
            dx = dx * 100
            dx += 0.90
            If dx > 100 Then dx = 100
            If dx < 0 Then dx = 0
            gap3 = dx
        End If

        If P4.Left <= P4RiposoDX() Then
            gap4 = 0
        ElseIf P4.Left >= P4MaxDX() Then
            gap4 = 100
        Else
            Dim dx As Double
            dx = P4.Left - P4RiposoDX()
            dx = dx / WInterval()
            dx = dx * 100
            dx += 0.90
            If dx > 100 Then dx = 100
            If dx < 0 Then dx = 0
            gap4 = dx
        End If

        If P5.Left <= P5RiposoDX() Then
            gap5 = 0
        ElseIf P5.Left >= P5MaxDX() Then
            gap5 = 100
        Else
            Dim dx As Double
            dx = P5.Left - P5RiposoDX()
            dx = dx / WInterval()
            dx = dx * 100
            dx += 0.90
            If dx > 100 Then dx = 100
            If dx < 0 Then dx = 0
            gap5 = dx
        End If


        ' Shares are differences of consecutive positions, floored at 0. Without flooring they
        ' telescope to exactly 100; a floor can only raise the sum above 100.
        mGap1 = gap1
        mGap2 = gap2 - gap1
        If mGap2 < 0 Then mGap2 = 0
        mGap3 = gap3 - gap2
        If mGap3 < 0 Then mGap3 = 0
        mGap4 = gap4 - gap3
        If mGap4 < 0 Then mGap4 = 0
        mGap5 = gap5 - gap4
        If mGap5 < 0 Then mGap5 = 0
        mGap6 = 100 - gap5
        If mGap6 < 0 Then mGap6 = 0

        ' Trims one unit at a time from the first non-zero share until the total is at most 100.
        ' Example: positions 30, 28, 40, 50, 60 give shares 30, 0, 12, 10, 10, 40, summing to 102,
        ' so mGap1 drops to 28. Each pass lowers the sum by one, so the loop ends.
        Do
            Dim g As Integer = mGap1 + mGap2 + mGap3 + mGap4 + mGap5 + mGap6
            If g <= 100 Then Exit Do
            If mGap1 > 0 Then
                mGap1 -= 1
            ElseIf mGap2 > 0 Then
                mGap2 -= 1
            ElseIf mGap3 > 0 Then
                mGap3 -= 1
            ElseIf mGap4 > 0 Then
                mGap4 -= 1
            ElseIf mGap5 > 0 Then
                mGap5 -= 1
            Else
                mGap6 -= 1
            End If

        Loop

    End Sub

    Sub debugX()

    End Sub

    Private Sub Mtrackbar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' The first sizing returns P1 to the left margin. Later ones scale each marker's distance
    ''' from its rest position by the new travel, so the six shares stay as they were.
    ''' </summary>
    Private Sub Mtrackbar_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' With the current margin and marker widths, this is the travel WInterval returned at the
        ' previous width. Before the first sizing mWidth is 0, which makes the value zero or
        ' negative and selects the else branch.
        Dim was As Long = WInterval() - Me.Width + mWidth
        If was > 0 Then
            ' Each marker's offset from rest is scaled by new travel over old, and the Double
            ' result is rounded when stored. Example: travel growing from 242 to 342 turns an
            ' offset of 100 into 141.3, stored as 141. Markers are moved directly, so no event is
            ' raised.
            P1.Left = P1RiposoDX() + (P1.Left - P1RiposoDX()) * WInterval() / was
            P2.Left = P2RiposoDX() + (P2.Left - P2RiposoDX()) * WInterval() / was
            P3.Left = P3RiposoDX() + (P3.Left - P3RiposoDX()) * WInterval() / was
            P4.Left = P4RiposoDX() + (P4.Left - P4RiposoDX()) * WInterval() / was
            P5.Left = P5RiposoDX() + (P5.Left - P5RiposoDX()) * WInterval() / was
        Else
            RedrawP1(mNiddleMarginLeft)
        End If
        mWidth = Me.Width
    End Sub

    ''' <summary>
    ''' Raises Scrolling only when at least one share differs from those it last raised. The Static
    ''' copies are kept per control instance and start at 12345, which no share reaches since each
    ''' stays within 0 to 100, so the first call always raises.
    ''' </summary>
    Public Sub RaiseEventScrolling()
        Static gap1save As Integer = 12345
        Static gap2save As Integer = 12345
        Static gap3save As Integer = 12345
        Static gap4save As Integer = 12345
        Static gap5save As Integer = 12345
        Static gap6save As Integer = 12345

        If mGap1 = gap1save And mGap2 = gap2save And mGap3 = gap3save And mGap4 = gap4save And mGap5 = gap5save And mGap6 = gap6save Then Exit Sub


       
        gap1save = mGap1
        gap2save = mGap2
        gap3save = mGap3
        gap4save = mGap4
        gap5save = mGap5
        gap6save = mGap6


        RaiseEvent Scrolling(Me, mGap1, mGap2, mGap3, mGap4, mGap5, mGap6)
    End Sub


End Class
