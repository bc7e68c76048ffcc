' A user control with three draggable picture-box markers laid left to right splits 100 into four
' shares: before the first marker, between each pair, and after the last. Pressing a marker sets
' the shared drag flag and records where it was grabbed. Each mouse move clamps the target, lets
' that marker's redraw routine push its neighbours out of the way, recomputes the shares and
' raises Scrolling. Release raises Scrolling and then Changed. Resizing rescales marker positions
' so the shares survive a width change.
Imports System.Runtime.InteropServices
Public Class Mtrackbar

    ''' <summary>
    ''' WM_SETREDRAW switches painting of a window off (0) or on (1); the two EM_ values read and
    ''' write an event mask, and all of them are sent only from the three redraw routines.
    ''' </summary>
    Private Const WM_SETREDRAW As Integer = &HB
    Private Const WM_USER As Integer = &H400
    Private Const EM_GETEVENTMASK As Integer = (WM_USER + 59)
    Private Const EM_SETEVENTMASK As Integer = (WM_USER + 69)

    ''' <summary>
    ''' Shared by all three markers: any marker's mouse-down sets it and any mouse-up clears it, so
    ''' moving the pointer over a marker without a button held does nothing.
    ''' </summary>
    Private Dragging As Boolean
    ''' <summary>
    ''' Horizontal distance from the grabbed marker's left edge to the cursor at mouse-down, added
    ''' to every later cursor X so the marker keeps the spot where it was grabbed instead of
    ''' snapping its left edge to the pointer.
    ''' </summary>
    Private correctionx As Long

    Public Event Changed(ByVal gap1 As Integer, ByVal gap2 As Integer, ByVal gap3 As Integer, ByVal gap4 As Integer)
    Public Event Scrolling(ByVal gap1 As Integer, ByVal gap2 As Integer, ByVal gap3 As Integer, ByVal gap4 As Integer)
    Private mGap1 As Integer
    Private mGap2 As Integer
    Private mGap3 As Integer = 100
    Private mGap4 As Integer
    Private mNiddleMarginTop As Integer
    Private mNiddleMarginLeft As Integer = 4
    ''' <summary>
    ''' The width the markers were last laid out for, 0 before the first sizing.
    ''' </summary>
    Private mWidth As Integer

    ''' <summary>
    ''' Each getter recomputes all four shares from the current marker positions first, so the field
    ''' initialisers, such as the 100 in mGap3, never reach a caller.
    ''' </summary>
    Public ReadOnly Property Gap1() As Integer
        Get
            CalculateGaps()
            Return mGap1
        End Get

    End Property
    Public ReadOnly Property Gap2() As Integer
        Get
            CalculateGaps()
            Return mGap2
        End Get

    End Property
    Public ReadOnly Property Gap3() As Integer
        Get
            CalculateGaps()
            Return mGap3
        End Get

    End Property
    Public ReadOnly Property Gap4() As Integer
        Get
            CalculateGaps()
            Return mGap4
        End Get

    End Property
    ''' <summary>
    ''' The getter reports P1's actual top, and the setter keeps all three markers on one row.
    ''' </summary>
    Public Property NiddleMarginTop() As Integer
        Get
            mNiddleMarginTop = P1.Top
            Return mNiddleMarginTop
        End Get
        Set(ByVal Value As Integer)
            P1.Top = Value
            P2.Top = Value
            P3.Top = Value
            mNiddleMarginTop = Value
        End Set
    End Property
    ''' <summary>
    ''' RedrawP1 moves only P1 to the new value, pushing P2 and P3 right if it would overlap them;
    ''' the stored margin changes afterwards and shifts every rest and limit position.
    ''' </summary>
    Public Property NiddleMarginLeft() As Integer
        Get
            Return mNiddleMarginLeft
        End Get
        Set(ByVal Value As Integer)
            RedrawP1(Value)
            mNiddleMarginLeft = Value
        End Set
    End Property

#Region "declare aux functions"
    Public Declare Function SendMessage _
  Lib "user32.dll" _
  Alias "SendMessageA" (ByVal hwnd As Integer, _
  ByVal wMsg As Integer, _
  ByVal wParam As Integer, _
  ByVal lParam As Integer) As Integer

    ''' <summary>
    ''' Travel shared by every marker between its rest and right-limit positions. Example: width
    ''' 300, margin 4, markers 8 wide gives 300 - 4 - 4 - 24 = 268.
    ''' </summary>
    Private Function WInterval() As Long
        Return Me.Width - NiddleMarginLeft - NiddleMarginLeft - P1.Width - P2.Width - P3.Width
    End Function

    Private Sub calculateCorrection(ByVal pic As PictureBox)
        Dim pt As Point
        pt = Me.PointToClient(Cursor.Position)
        correctionx = pic.Left - pt.X
    End Sub

#End Region

#Region "P1 events"
    ''' <summary>
    ''' Rest positions pack the markers edge to edge from the left margin and the limits in
    ''' P1MaxDX..P3MaxDX pack them against the right margin, so each marker's rest-to-limit distance
    ''' equals WInterval.
    ''' </summary>
    Private Function P1RiposoDX() As Long
        Return NiddleMarginLeft
    End Function
    Private Function P2RiposoDX() As Long
        Return NiddleMarginLeft + P1.Width
    End Function
    Private Function P3RiposoDX() As Long
        Return NiddleMarginLeft + P1.Width + P2.Width
    End Function

    Private Function P1MaxDX() As Long
        Return Me.Width - NiddleMarginLeft - P1.Width - P2.Width - P3.Width
    End Function
    Private Function P2MaxDX() As Long
        Return Me.Width - NiddleMarginLeft - P2.Width - P3.Width
    End Function
    Private Function P3MaxDX() As Long
        Return Me.Width - NiddleMarginLeft - P3.Width
    End Function
    'we need to know if we are moving or not
    Private Sub P1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles P1.MouseDown
        Dragging = True
        calculateCorrection(P1)
    End Sub
    Private Sub P1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles P1.MouseMove
        If Dragging = True Then
            Dim pt As Point
            pt = Me.PointToClient(Cursor.Position)
            pt.X = pt.X + correctionx
            ' The upper bound leaves room for P2, P3 and 10 more pixels; the lower bound is
            ' checked last, so it wins when the control is too narrow for both.
            If pt.X > P1ClippingDx() Then pt.X = P1ClippingDx()
            If pt.X < mNiddleMarginLeft Then pt.X = mNiddleMarginLeft
            RedrawP1(pt.X)
            CalculateGaps()
            RaiseEvent Scrolling(mGap1, mGap2, mGap3, mGap4)
        End If
    
    End Sub

    Private Function P1ClippingDx() As Long
        Return Me.Width - mNiddleMarginLeft - 10 - P2.Width - P3.Width
    End Function


    ''' <summary>
    ''' Moving right pushes P2 and then P3 so they start where the marker before them ends; moving
    ''' left never drags them. Example: P1 at 10 and 8 wide, P2 at 20; new_x 15 gives 23 &gt; 20, so
    ''' P2 moves to 23.
    ''' </summary>
    Private Sub RedrawP1(ByVal new_x As Long)
        Dim oldeventmask As IntPtr = IntPtr.Zero
        SendMessage(P1.Handle, WM_SETREDRAW, 0, IntPtr.Zero)
        oldeventmask = _
          SendMessage(P1.Handle, _
          EM_GETEVENTMASK, 0, IntPtr.Zero)

        SendMessage(P2.Handle, WM_SETREDRAW, 0, IntPtr.Zero)
        oldeventmask = _
         SendMessage(P2.Handle, _
          EM_GETEVENTMASK, 0, IntPtr.Zero)

        SendMessage(P3.Handle, WM_SETREDRAW, 0, IntPtr.Zero)
        oldeventmask = _
               SendMessage(P3.Handle, _
                EM_GETEVENTMASK, 0, IntPtr.Zero)

        If (new_x > P1.Left And new_x + P1.Width > P2.Left) Then P2.Left = new_x + P1.Width
        If (new_x > P1.Left And new_x + P1.Width + P2.Width > P3.Left) Then P3.Left = P2.Width + new_x + P1.Width
        P1.Left = new_x
        SendMessage(P1.Handle, EM_SETEVENTMASK, 0, oldeventmask)
        SendMessage(P1.Handle, WM_SETREDRAW, 1, IntPtr.Zero)

        SendMessage(P2.Handle, EM_SETEVENTMASK, 0, oldeventmask)
        SendMessage(P2.Handle, WM_SETREDRAW, 1, IntPtr.Zero)

        SendMessage(P3.Handle, EM_SETEVENTMASK, 0, oldeventmask)
        SendMessage(P3.Handle, WM_SETREDRAW, 1, IntPtr.Zero)

        ' Painting was suspended for the whole move, so the markers and the control are repainted
        ' once here with their final positions.
        P1.Refresh()
        P2.Refresh()
        P3.Refresh()
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Changed fires only on release, once per drag and even for a click without movement, after a
    ''' last Scrolling with the same values.
    ''' </summary>
    Private Sub P1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles P1.MouseUp
        Dragging = False
        CalculateGaps()
        RaiseEvent Scrolling(mGap1, mGap2, mGap3, mGap4)
        RaiseEvent Changed(mGap1, mGap2, mGap3, mGap4)
    End Sub

#End Region


#Region "P2 Events"

    Private Sub P2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles P2.MouseDown
        Dragging = True
        calculateCorrection(P2)
    End Sub

    Private Sub P2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles P2.MouseMove
        If Dragging = True Then
            Dim pt As Point
            pt = Me.PointToClient(Cursor.Position)
            pt.X = pt.X + correctionx
            If pt.X > P2ClippingDx() Then pt.X = P2ClippingDx()
            If pt.X < mNiddleMarginLeft Then pt.X = mNiddleMarginLeft
            ' This later check overrides the margin check just above, so P2 never goes left of its
            ' rest position beside P1.
            If pt.X < P1.Width + mNiddleMarginLeft Then pt.X = P1.Width + mNiddleMarginLeft
            RedrawP2(pt.X)
            CalculateGaps()
            RaiseEvent Scrolling(mGap1, mGap2, mGap3, mGap4)
        End If
    End Sub

    Private Function P2ClippingDx() As Long
        Return Me.Width - mNiddleMarginLeft - 10 - P3.Width
    End Function

    Private Sub RedrawP2(ByVal new_x As Long)
        Dim oldeventmask As IntPtr = IntPtr.Zero
        SendMessage(P1.Handle, WM_SETREDRAW, 0, IntPtr.Zero)
        oldeventmask = _
          SendMessage(P1.Handle, _
          EM_GETEVENTMASK, 0, IntPtr.Zero)

        SendMessage(P2.Handle, WM_SETREDRAW, 0, IntPtr.Zero)
        oldeventmask = _
         SendMessage(P2.Handle, _
          EM_GETEVENTMASK, 0, IntPtr.Zero)

        SendMessage(P3.Handle, WM_SETREDRAW, 0, IntPtr.Zero)
        oldeventmask = _
               SendMessage(P3.Handle, _
                EM_GETEVENTMASK, 0, IntPtr.Zero)

        ' Moving right pushes P3 to touch P2; if that leaves P3 without room plus 9 pixels before
        ' the right margin, P3 goes 9 pixels past P2's right edge instead.
        If (new_x > P2.Left And new_x + P2.Width > P3.Left) Then P3.Left = new_x + P2.Width
        If (new_x > P2.Left And new_x + 9 + P3.Width > Me.Width - mNiddleMarginLeft) Then P3.Left = P2.Width + new_x + 9
        ' Applied in either direction: P1 slides left by the overlap so its right edge meets
        ' new_x. Example: P1 at 30 and 8 wide ends at 38; new_x 35 moves P1 to 27.
        If new_x < P1.Left + P1.Width Then P1.Left = P1.Left - (P1.Left + P1.Width - new_x)
        
        P2.Left = new_x

        SendMessage(P1.Handle, EM_SETEVENTMASK, 0, oldeventmask)
        SendMessage(P1.Handle, WM_SETREDRAW, 1, IntPtr.Zero)

        SendMessage(P2.Handle, EM_SETEVENTMASK, 0, oldeventmask)
        SendMessage(P2.Handle, WM_SETREDRAW, 1, IntPtr.Zero)

        SendMessage(P3.Handle, EM_SETEVENTMASK, 0, oldeventmask)
        SendMessage(P3.Handle, WM_SETREDRAW, 1, IntPtr.Zero)

        P1.Refresh()
        P2.Refresh()
        P3.Refresh()
        Me.Refresh()
    End Sub

    Private Sub P2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles P2.MouseUp
        Dragging = False
        CalculateGaps()
        RaiseEvent Scrolling(mGap1, mGap2, mGap3, mGap4)
        RaiseEvent Changed(mGap1, mGap2, mGap3, mGap4)
    End Sub

#End Region

#Region "P3 Events"

    Private Sub P3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles P3.MouseDown
        Dragging = True
        calculateCorrection(P3)
    End Sub

    Private Sub P3_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles P3.MouseMove
        If Dragging = True Then
            Dim pt As Point
            pt = Me.PointToClient(Cursor.Position)
            pt.X = pt.X + correctionx
            If pt.X > P3ClippingDx() Then pt.X = P3ClippingDx()
            If pt.X < mNiddleMarginLeft Then pt.X = mNiddleMarginLeft
            ' Overrides the margin check above: P3 stays at or right of its rest position after P1
            ' and P2.
            If pt.X < P1.Width + P2.Width + mNiddleMarginLeft Then pt.X = P1.Width + P2.Width + mNiddleMarginLeft
            RedrawP3(pt.X)
            CalculateGaps()
            RaiseEvent Scrolling(mGap1, mGap2, mGap3, mGap4)
        End If
    End Sub

    Private Function P3ClippingDx() As Long
        Return Me.Width - mNiddleMarginLeft - 10
    End Function

    Private Sub RedrawP3(ByVal new_x As Long)
        Dim oldeventmask As IntPtr = IntPtr.Zero
        SendMessage(P1.Handle, WM_SETREDRAW, 0, IntPtr.Zero)
        oldeventmask = _
          SendMessage(P1.Handle, _
          EM_GETEVENTMASK, 0, IntPtr.Zero)

        SendMessage(P2.Handle, WM_SETREDRAW, 0, IntPtr.Zero)
        oldeventmask = _
         SendMessage(P2.Handle, _
          EM_GETEVENTMASK, 0, IntPtr.Zero)

        SendMessage(P3.Handle, WM_SETREDRAW, 0, IntPtr.Zero)
        oldeventmask = _
               SendMessage(P3.Handle, _
                EM_GETEVENTMASK, 0, IntPtr.Zero)

        ' P3 pushes P2 left until P2 ends at new_x, then P2 in turn pushes P1 the same way, so the
        ' chain keeps its order without overlap.
        If new_x < P2.Left + P2.Width Then
            P2.Left = P2.Left - (P2.Left + P2.Width - new_x)
            If P2.Left < P1.Left + P1.Width Then P1.Left = P1.Left - (P1.Left + P1.Width - P2.Left)
        End If
        P3.Left = new_x

        SendMessage(P1.Handle, EM_SETEVENTMASK, 0, oldeventmask)
        SendMessage(P1.Handle, WM_SETREDRAW, 1, IntPtr.Zero)

        SendMessage(P2.Handle, EM_SETEVENTMASK, 0, oldeventmask)
        SendMessage(P2.Handle, WM_SETREDRAW, 1, IntPtr.Zero)

        SendMessage(P3.Handle, EM_SETEVENTMASK, 0, oldeventmask)
        SendMessage(P3.Handle, WM_SETREDRAW, 1, IntPtr.Zero)

        P1.Refresh()
        P2.Refresh()
        P3.Refresh()
        Me.Refresh()
    End Sub

    Private Sub P3_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles P3.MouseUp
        Dragging = False
        CalculateGaps()
        RaiseEvent Scrolling(mGap1, mGap2, mGap3, mGap4)
        RaiseEvent Changed(mGap1, mGap2, mGap3, mGap4)
    End Sub

#End Region

#Region "Calculate Gaps"

    'we need to calculate the gap for each slice
    Private Sub CalculateGaps()
        Dim g1 As Integer
        Dim g2 As Integer
        Dim g3 As Integer


        'lefts of the three pictures must be in sequence

        'g1 is calculated looking on P1
        If P1.Left <= P1RiposoDX() Then
            g1 = 0
        ElseIf P1.Left >= P1MaxDX() Then
            g1 = 100
        Else
            ' A position strictly between rest and limit becomes its percentage of the travel plus
            ' 0.9, rounded on assignment to Integer. Example: offset 67 of travel 268 is 25%, 25.9
            ' rounds to 26.
            Dim ft As Double
            ft = P1.Left - P1RiposoDX()
            ft = ft / WInterval()
            ft = ft * 100
            ft = ft + 0.9
            If ft > 100 Then ft = 100
            If ft < 0 Then ft = 0
            g1 = ft
        End If

        'g2 is calculated looking on P2
        If P2.Left <= P2RiposoDX() Then
            g2 = 0
        ElseIf P2.Left >= P2MaxDX() Then
            g2 = 100
        Else
            Dim ft As Double
            ft = P2.Left - P2RiposoDX()
            ft = ft / WInterval()
            ft = ft * 100
            ft = ft + 0.9
            If ft > 100 Then ft = 100
            If ft < 0 Then ft = 0
            g2 = ft
        End If


        'g3 is calculated looking on P3
        If P3.Left <= P3RiposoDX() Then
            g3 = 0
        ElseIf P3.Left >= P3MaxDX() Then
            g3 = 100
        Else
            Dim ft As Double
            ft = P3.Left - P3RiposoDX()
            ft = ft / WInterval()
            ft = ft * 100
            ft = ft + 0.9
            If ft > 100 Then ft = 100
            If ft < 0 Then ft = 0
            g3 = ft
        End If

        ' Before clamping, the four shares add up to exactly 100 (g1 + (g2 - g1) + (g3 - g2) +
        ' (100 - g3)). Clamping a negative share to 0 can push the sum over 100. Example: g1 30,
        ' g2 20, g3 60 give 30, 0, 40, 40, a sum of 110.
        mGap1 = g1
        mGap2 = g2 - g1
        If mGap2 < 0 Then mGap2 = 0
        mGap3 = g3 - g2
        If mGap3 < 0 Then mGap3 = 0
        mGap4 = 100 - g3
        If mGap4 < 0 Then mGap4 = 0

        'garantire che la somma dei GAP non superi 100
        Do While mGap1 + mGap2 + mGap3 + mGap4 > 100
            ' Excess is taken one unit at a time from the leftmost share that is still positive,
            ' so in the example above gap1 drops from 30 to 20.
            If mGap1 > 0 Then
                mGap1 = mGap1 - 1
            ElseIf mGap2 > 0 Then
                mGap2 = mGap2 - 1
            ElseIf mGap3 > 0 Then
                mGap3 = mGap3 - 1
            Else
                mGap4 = mGap4 - 1
            End If
        Loop
    End Sub

#End Region

   
    Public Sub debugX()
    End Sub

    Private Sub Mtrackbar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starting P3 at its right limit makes g3 100, so the last share starts at 0 while P1 and
        ' P2 keep their designer positions.
        P3.Left = P3MaxDX()
    End Sub

    Private Sub Mtrackbar_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' The first sizing moves P1 back to its rest position. Later ones scale each marker's
        ' distance from its rest position by the new travel, so the shares stay as they were and a
        ' marker at its right limit stays there.
        Dim was As Long = WInterval() - Me.Width + mWidth
        ' was is the travel at the previous width, since WInterval grows one for one with Width;
        ' on the first sizing mWidth is 0 and was comes out negative, and any old travel of 0 or
        ' less also takes the reset branch.
        If was > 0 Then
            ' Offsets scale by new travel over old. Example: travel 268 grows to 368, so a marker
            ' 134 past rest moves to 134 * 368 / 268 = 184 past rest, keeping its 50%.
            P1.Left = P1RiposoDX() + (P1.Left - P1RiposoDX()) * WInterval() / was
            P2.Left = P2RiposoDX() + (P2.Left - P2RiposoDX()) * WInterval() / was
            P3.Left = P3RiposoDX() + (P3.Left - P3RiposoDX()) * WInterval() / was
        Else
            RedrawP1(mNiddleMarginLeft)
        End If
        mWidth = Me.Width
    End Sub
End Class
