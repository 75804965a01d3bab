' Draws a horizontal overview of a sequence with a translucent window marking the visible range,
' and lets the user move that window by dragging or by holding the arrow buttons at either end. A
' background thread renders the tracks' blocks into a bitmap, which is then handed over under a
' lock. The pDraw paint handler copies that bitmap and draws the view window and the play position
' on top. Value and ViewWidth are in sequence length units, and each input path converts pixels
' with SequenceLenght / pDraw.Width. Every input path clamps Value, raises Scroll and invalidates
' pDraw.
Imports System.Drawing.Drawing2D
Imports System.Timers

Public Class ctlEventOverviewScrollBar
    Public Delegate Sub ScrollEventHandler(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs)
    Private Timer As Timers.Timer
    Private _Sequence As V3D.TSequence
    ''' <summary>
    ''' True while a background render is under way; pDraw_Paint draws nothing while it is set.
    ''' </summary>
    Private DrawThreadIsRunning As Boolean
    ''' <summary>
    ''' Set while pDraw_Paint copies the bitmap, so StartUpdate will not begin a new render during
    ''' the copy.
    ''' </summary>
    Private DrawThreadIsDrawing As Boolean = False
    ''' <summary>
    ''' Finished background bitmap; it is swapped and read only under DrawImageLock.
    ''' </summary>
    Private pb_DrawImage As Image
    ''' <summary>
    ''' Last drag anchor, moved forward after each applied step so drag deltas are incremental.
    ''' </summary>
    Private p_MouseDown As Point
    Private pb_MouseOverLeftRight As Boolean = False
    Private pb_ScrollThisImage As Boolean = False
    ''' <summary>
    ''' The arrow box held down, which sets the direction of timer scrolling; Nothing when no arrow
    ''' is pressed.
    ''' </summary>
    Private pic_MouseOverLeftRight As PictureBox
    ''' <summary>
    ''' Width of the visible range in sequence units, not pixels.
    ''' </summary>
    Private pd_ViewWidth As Double = 20
    Private pi_Maximum As Integer = 100
    Private pi_Minimum As Integer = 0
    Private pd_Value As Double = 0
    Public Event Scroll As ScrollEventHandler
    Private _SequencerEventsVisible As Boolean = False
    Private ReadOnly DrawImageLock As New Object
    Private cm_Overview As ContextMenu

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Timer = New System.Timers.Timer()
        ' Ticks every 10 ms while an arrow is held, and each tick moves the view by one pixel's
        ' worth.
        Timer.Interval = 10
        ' Raises Elapsed on this control's UI thread, so the handler can touch controls and Value
        ' directly.
        Timer.SynchronizingObject = Me

        AddHandler Timer.Elapsed, AddressOf timer_Elapsed
        ' Renders an initial background with no sequence, which is just the grid colour.
        StartUpdate(Nothing)
        picLeft.Invalidate()
        picRight.Invalidate()
        pDraw.Invalidate()
    End Sub
    Public Property Maximum As Integer
        Get
            Return pi_Maximum
        End Get
        Set(ByVal value As Integer)
            pi_Maximum = value
        End Set
    End Property
    Public Property Minimum As Integer
        Get
            Return pi_Minimum
        End Get
        Set(ByVal value As Integer)
            pi_Minimum = value
        End Set
    End Property
    Public Property ViewWidth As Double
        Get
            Return pd_ViewWidth
        End Get
        Set(ByVal value As Double)

            ' The value is kept only at run time with a sequence loaded; otherwise the assignment
            ' is ignored.
            If Not DesignMode Then
                If Not _Sequence Is Nothing Then

                    ' Snaps the width to whole pixels and back. With pDraw 200 px and length 1000,
                    ' a value of 123 gives 24.6, rounds to 25 px, and is stored as 125.
                    Dim ScreenPixels As Integer = CInt(pDraw.Width / _Sequence.SequenceLenght * value)


                    If ScreenPixels < 0 Then ScreenPixels = 0
                    If ScreenPixels > pDraw.Width Then ScreenPixels = pDraw.Width

                    ' A bar without width (in a narrow window) keeps the value as given.
                    If pDraw.Width > 0 Then value = _Sequence.SequenceLenght / pDraw.Width * ScreenPixels

                    pd_ViewWidth = value
                End If
            End If

        End Set
    End Property
    Public Property Value As Double
        Get
            Return pd_Value
        End Get
        Set(ByVal value As Double)
            pd_Value = value
        End Set
    End Property
    Public Property SequencerEventsVisible As Boolean
        Get
            Return _SequencerEventsVisible
        End Get
        Set(ByVal value As Boolean)
            _SequencerEventsVisible = value
        End Set
    End Property
    ''' <summary>
    ''' A request made while a render or a bitmap copy is in progress is dropped, not queued, and
    ''' the previous sequence stays in use.
    ''' </summary>
    Public Sub StartUpdate(ByVal Sequence As V3D.TSequence)
        If Not DrawThreadIsRunning AndAlso Not DrawThreadIsDrawing Then
            _Sequence = Sequence
            DrawThreadIsRunning = True
            Dim th As New Threading.Thread(AddressOf UpdateBackground)
            th.Start()
        End If
    End Sub
    Private Sub UpdateBackground()
        Dim List As New List(Of V3D.TBaseTrack)
        ' With no sequence the track list stays empty, and only the cleared background is
        ' produced.
        If _Sequence IsNot Nothing Then
            List = _Sequence.GetAllTracks
        End If

        ' A bar without area (in a narrow window) draws nothing.
        If Me.Width <= 0 OrElse Me.Height <= 0 Then
            DrawThreadIsRunning = False
            Return
        End If
        DrawThreadIsRunning = True
        ' Renders off the UI thread into a fresh bitmap so painting never sees a half-drawn image.
        Dim NewImage As New Bitmap(Me.Width, Me.Height)

        Dim g As Graphics = Graphics.FromImage(NewImage)

        g.Clear(Globals.Colors.GridColor)

        Dim EventPen As New Pen(Color.FromArgb(0, 80, 80))
        If _SequencerEventsVisible = True Then
            For i = 0 To List.Count - 1
                ' Each track gets one horizontal row. Height 40 with 4 tracks puts the rows at y =
                ' 0, 10, 20 and 30.
                Dim y As Integer = CInt(Me.Height / CDbl(List.Count) * i)
                For Each tBlock As V3D.TBaseBlock In List(i).Blocks
                    ' Start and length of each block are scaled from sequence time to pixels
                    ' across pDraw's width.
                    Dim s As Integer = CInt(pDraw.Width / _Sequence.SequenceLenght * tBlock.StartTime)
                    Dim l As Integer = CInt(pDraw.Width / _Sequence.SequenceLenght * tBlock.LengthTime)
                    g.DrawLine(EventPen, New Point(s, y), New Point(s + l, y))
                Next
            Next
        End If
        EventPen.Dispose()
        g.Dispose()
        ' Disposes the old bitmap and publishes the new one under the same lock pDraw_Paint holds
        ' while drawing, so a bitmap is never disposed mid-draw.
        SyncLock DrawImageLock
            If pb_DrawImage IsNot Nothing Then pb_DrawImage.Dispose()
            pb_DrawImage = NewImage
        End SyncLock
        DrawThreadIsRunning = False
        ' Invalidation is marshalled to the UI thread because this runs on the worker thread.
        If Me.IsHandleCreated Then Me.BeginInvoke(New MethodInvoker(AddressOf Me.pDraw.Invalidate))
    End Sub
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        ' Repaints of the control are forwarded to pDraw, which does all the visible drawing.
        Me.pDraw.Invalidate()
    End Sub
    Private Sub Draw_CurrentPosition(ByVal graphics_g As Graphics)
        Dim Length As Double

        If Not _Sequence Is Nothing Then
            Length = _Sequence.SequenceLenght

            ' A zero length is skipped, which avoids dividing by it.
            If Length > 0 Then
                ' A white vertical line marks the song position, scaled like the blocks.
                Dim x As Integer = CInt(pDraw.Width / Length * _Sequence.GetSongPosition)

                graphics_g.DrawLine(Pens.White, New Point(x, 0), New Point(x, Me.Height))
            End If

        End If
    End Sub
    Private Sub DrawView(ByVal graphics_g As Graphics)

        If _Sequence IsNot Nothing AndAlso _Sequence.SequenceLenght > 0 Then
            Dim Length As Double = _Sequence.SequenceLenght
            ' With width 200, length 1000, Value 250 and ViewWidth 100, the window starts at x =
            ' 50 and is 20 px wide.
            Dim x As Integer = CInt(pDraw.Width / Length * Value)
            Dim ddd As Integer = CInt(pDraw.Width / Length * pd_ViewWidth)
            Dim ViewBrush = New SolidBrush(Color.FromArgb(45, 255, 255, 255))

            Dim ViewArea As New Rectangle(x, 3, ddd, pDraw.Height - 6)
            ' With the event overview shown, the window is tinted cyan and drawn taller (1 px
            ' inset instead of 3).
            If _SequencerEventsVisible Then
                ViewBrush.Dispose()
                ViewBrush = New SolidBrush(Color.FromArgb(45, 0, 255, 255))

                ViewArea = New Rectangle(x, 1, ddd, pDraw.Height - 2)
            End If

            graphics_g.FillRectangle(ViewBrush, ViewArea)
            ViewBrush.Dispose()

        End If
    End Sub
    Private Sub pDraw_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pDraw.Paint
        ' Only the overlays are drawn on top of the cached bitmap; nothing is drawn until a render
        ' has finished.
        If Not DrawThreadIsRunning AndAlso Not pb_DrawImage Is Nothing Then
            DrawThreadIsDrawing = True
            SyncLock DrawImageLock
                e.Graphics.DrawImageUnscaled(pb_DrawImage, New Point(0, 0))
            End SyncLock
            DrawThreadIsDrawing = False
            DrawView(e.Graphics)
            If _SequencerEventsVisible Then Draw_CurrentPosition(e.Graphics)

        End If
    End Sub
    Private Sub pDraw_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pDraw.MouseDown
        p_MouseDown = e.Location
    End Sub
    Private Sub pDraw_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pDraw.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left AndAlso _Sequence IsNot Nothing Then
            Dim dx As Point = e.Location - p_MouseDown
            ' Movements under 3 px are ignored so that small jitter does not scroll.
            If Math.Abs(dx.X) >= 3 Then
                p_MouseDown = e.Location
                ' Converts pixel delta to sequence units. With length 1000 and width 200, a 4 px
                ' drag moves Value by 20.
                Dim CountsPerPixel As Double = _Sequence.SequenceLenght / pDraw.Width * dx.X
                Value += CountsPerPixel

                If Value < 0 Then Value = 0
                ' Keeps the window's right edge inside the sequence.
                If Value > _Sequence.SequenceLenght - pd_ViewWidth Then Value = _Sequence.SequenceLenght - pd_ViewWidth

                ' The event carries 0 as its value, so handlers must read Value.
                RaiseEvent Scroll(Me, New ScrollEventArgs(ScrollEventType.ThumbPosition, 0))


                pDraw.Invalidate()
            End If

        End If
    End Sub
    Private Sub pDraw_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pDraw.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' The menu is built once and reused, and its check mark is refreshed from the current
            ' state before each show.
            If cm_Overview Is Nothing Then
                cm_Overview = New ContextMenu()
                cm_Overview.MenuItems.Add("Show Event Overview", AddressOf Menu_ShowEventOverview)
            End If
            cm_Overview.MenuItems(0).Checked = _SequencerEventsVisible
            cm_Overview.Show(pDraw, e.Location)
        End If
    End Sub
    Private Sub Menu_ShowEventOverview(ByVal sender As Object, ByVal e As System.EventArgs)
        _SequencerEventsVisible = Not _SequencerEventsVisible
        ' The background is re-rendered because the event rows are drawn only while the overview
        ' is visible.
        StartUpdate(_Sequence)
    End Sub
    Private Sub pL_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picLeft.Paint, picRight.Paint
        ' Late-bound access to the sender's size gives the centre of the arrow box.
        Dim w As Integer = sender.width / 2.0F
        Dim h As Integer = sender.height / 2.0F
        Dim symbolWidth As Integer = 6
        Dim symbolHeight As Integer = 12
        Dim BackColor As Color = Globals.Colors.GridColor
        If Me.pb_MouseOverLeftRight Then BackColor = Globals.Colors.ButtonHover
        ' A pressed state overrides the hover colour.
        If Me.pb_ScrollThisImage Then BackColor = Globals.Colors.ButtonPressed

        e.Graphics.Clear(BackColor)

        Dim rect As New Rectangle(CInt(w - (symbolWidth / 2)), CInt(h - (symbolHeight / 2)), symbolWidth, symbolHeight)

        Dim ar As New List(Of Point)


        ' picRight gets a triangle pointing right, and picLeft one pointing left.
        If sender Is picRight Then
            ar.Add(New Point(rect.Left, rect.Top))
            ar.Add(New Point(rect.Right, CInt(rect.Top + rect.Height / 2)))
            ar.Add(New Point(rect.Left, rect.Bottom))
        ElseIf sender Is picLeft Then
            ar.Add(New Point(rect.Left, CInt(rect.Top + rect.Height / 2)))
            ar.Add(New Point(rect.Right, rect.Top))
            ar.Add(New Point(rect.Right, rect.Bottom))
        End If

        Using ArrowBrush As New SolidBrush(Color.FromArgb(80, 80, 80))
            e.Graphics.FillPolygon(ArrowBrush, ar.ToArray)
        End Using
    End Sub
    Private Sub pL_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles picLeft.MouseHover, picRight.MouseHover
        pb_MouseOverLeftRight = True
        sender.invalidate()
    End Sub
    Private Sub pL_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picLeft.MouseLeave, picRight.MouseLeave
        pb_MouseOverLeftRight = False
        sender.invalidate()
        ' Leaving the arrow also stops auto-scrolling, even if the button is still held.
        Timer.Stop()
    End Sub
    Private Sub pL_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picLeft.MouseDown, picRight.MouseDown
        pb_ScrollThisImage = True
        pic_MouseOverLeftRight = sender
        sender.invalidate()
        ' Scrolling continues on each timer tick until mouse-up or leave.
        Timer.Start()
    End Sub
    Private Sub pL_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picLeft.MouseUp, picRight.MouseUp
        pb_ScrollThisImage = False
        pic_MouseOverLeftRight = Nothing
        sender.invalidate()
        Timer.Stop()
    End Sub
    Private Sub timer_Elapsed(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not _Sequence Is Nothing Then
            ' One pixel's worth of sequence units per tick, for example 5 for length 1000 and
            ' width 200.
            Dim CountsPerPixel As Double = _Sequence.SequenceLenght / pDraw.Width * 1.0F

            If pic_MouseOverLeftRight Is picLeft Then
                Value -= CountsPerPixel

            ElseIf pic_MouseOverLeftRight Is picRight Then
                Value += CountsPerPixel

            End If

            ' The same clamping as dragging applies: never before 0 and never past length minus
            ' view width.
            If Value < 0 Then Value = 0
            If Value > _Sequence.SequenceLenght - ViewWidth Then Value = _Sequence.SequenceLenght - ViewWidth

            ' Reports ThumbTrack, while dragging reports ThumbPosition.
            RaiseEvent Scroll(Me, New ScrollEventArgs(ScrollEventType.ThumbTrack, 0))
            pDraw.Invalidate()
        End If

    End Sub
End Class
