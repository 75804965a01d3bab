' A WinForms user control that shows and edits one sequence as a timeline with three painted
' panels: a time ruler (pRuler), a track list (pTrack) and a block area (pBlock). The view state
' (TimeLeft, TimeWidth and the two zoom factors) is stored on the bound Sequence, or in private
' fields when none is bound. Each panel paints from a cached bitmap: UpdateTimeLine marks bitmaps
' stale and invalidates, the next Paint rebuilds them, and moving overlays such as the song
' position are drawn on top at every paint. Mouse and drag input is hit-tested against the rows
' laid out by the last track paint, passed to the track and block objects, and re-raised as public
' events. TimeToPixel and PixelToTime map TimeWidth seconds onto the width of pBlock.
Imports V3D
Public Class TimeLineControl
    ''' <summary>
    ''' The bound sequence, set by Init. While it is Nothing, the view properties fall back to
    ''' private fields, the track view paints nothing and the block view shows a help text.
    ''' </summary>
    Public Sequence As TSequence

    ''' <summary>
    ''' Subscribes to the shared sequencer invalidate event, which redraws the track view only, and
    ''' sets up both zoom sliders. SizeSlider2 is the row zoom. SizeSlider1 is later multiplied by
    ''' 20 in ZoomFader_Scroll, so its range of 0.05 to 10 gives a visible span of 1 to 200 seconds.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        AddHandler V3D.TEvent.Sequencer_InvalidateView, AddressOf TEvent_Sequencer_InvalidateView
        Me.SizeSlider2.Minimum = Trackslider_Min
        Me.SizeSlider2.Maximum = 4.0F
        ' No sequence is bound yet at this point, so this reads the private default of 1.0.
        Me.SizeSlider2.Value = Me.TrackZoomFactor
        Me.SizeSlider2.Invalidate()
        Me.SizeSlider1.Minimum = 0.05F
        Me.SizeSlider1.Maximum = 10.0F
        Me.SizeSlider1.Value = 1.0F
        Me.SizeSlider1.Invalidate()
    End Sub

#Region " Properties"
    ''' <summary>
    ''' Time in seconds at the left edge of the ruler and block view. With a sequence bound, the
    ''' value lives in the sequence, so switching sequences through Init restores each one's scroll
    ''' position.
    ''' </summary>
    Public Property TimeLeft As Double
        Get
            If Sequence IsNot Nothing Then
                Return Sequence.Editor_TimeLeft
            Else
                Return _TimeLeft
            End If
        End Get
        Set(value As Double)
            If Sequence IsNot Nothing Then
                Sequence.Editor_TimeLeft = value
            Else
                _TimeLeft = value
            End If
        End Set
    End Property : Private _TimeLeft As Double = 0

    ''' <summary>
    ''' Seconds shown across the full width of pBlock; the private default is 20. It is the divisor
    ''' in TimeToPixel, so it must stay positive. The Alt+wheel zoom keeps it between 1 and 86400,
    ''' and the slider keeps it between 1 and 200.
    ''' </summary>
    Public Property TimeWidth As Double
        Get
            If Sequence IsNot Nothing Then
                Return Sequence.Editor_TimeWidth
            Else
                Return _TimeWidth
            End If
        End Get
        Set(value As Double)
            If Sequence IsNot Nothing Then
                Sequence.Editor_TimeWidth = value
            Else
                _TimeWidth = value
            End If
        End Set
    End Property : Private _TimeWidth As Double = 20

    ''' <summary>
    ''' Kept equal to TimeWidth / 20 by the Alt+wheel zoom and used as the SizeSlider1 value.
    ''' Nothing in this control reads it back to work out the visible span.
    ''' </summary>
    Public Property TimeZoomFactor As Single
        Get
            If Sequence IsNot Nothing Then
                Return Sequence.Editor_TimeZoomFactor
            Else
                Return _TimeZoomFactor
            End If
        End Get
        Set(value As Single)
            If Sequence IsNot Nothing Then
                Sequence.Editor_TimeZoomFactor = value
            Else
                _TimeZoomFactor = value
            End If
        End Set
    End Property : Private _TimeZoomFactor As Single = 1.0F

    ''' <summary>
    ''' Multiplier on each track's Height that gives its row height in pixels, in both pTrack and
    ''' pBlock. The mouse wheel keeps it between Trackslider_Min and Trackslider_Max.
    ''' </summary>
    Public Property TrackZoomFactor As Single
        Get
            If Sequence IsNot Nothing Then
                Return Sequence.Editor_TrackZoomFactor
            Else
                Return _TrackZoomFactor
            End If
        End Get
        Set(value As Single)
            If Sequence IsNot Nothing Then
                Sequence.Editor_TrackZoomFactor = value
            Else
                _TrackZoomFactor = value
            End If
        End Set
    End Property : Private _TrackZoomFactor As Single = 1.0F
    ''' <summary>
    ''' Bounds for the row zoom, applied when zooming with Shift+wheel.
    ''' </summary>
    Const Trackslider_Min As Single = 0.6
    Const Trackslider_Max As Single = 4.0

#End Region
#Region " Init Controls and show data "
    ''' <summary>
    ''' Binds a sequence and restores its stored editor state into the controls. Setting Resolution
    ''' also rounds every block of the newly bound sequence to that frame grid, so binding can
    ''' change block times. SizeSlider1 receives TimeWidth / 20, the inverse of ZoomFader_Scroll: a
    ''' stored width of 100 s puts the slider at 5.
    ''' </summary>
    Public Sub Init(ByVal EditSequence As TSequence)
        Sequence = EditSequence
        If Sequence IsNot Nothing Then
            Me.Resolution = Sequence.EditorResolution
            Me.VuMeterControl1.Resolution = Sequence.EditorResolution
            Me.SizeSlider1.Value = TimeWidth / 20
            Me.SizeSlider2.Value = Sequence.Editor_TrackZoomFactor
            Me.SizeSlider1.Invalidate()
            Me.SizeSlider2.Invalidate()
        End If
        ' Dropping is enabled on all three panels even without a sequence. The ruler and block
        ' handlers forward drops to subscribers whether or not a sequence is bound.
        Me.pTrack.AllowDrop = True
        Me.pBlock.AllowDrop = True
        Me.pRuler.AllowDrop = True
        Me.Init_HScrollbar()
    End Sub

    ''' <summary>
    ''' The horizontal scrollbar works in seconds: Maximum is the sequence length, Value is the left
    ''' edge and ViewWidth is the visible span. DrawStaticBlocks later replaces Maximum with a value
    ''' based on pixels.
    ''' </summary>
    Private Sub Init_HScrollbar()
        If Sequence IsNot Nothing Then
            Me.HScrollBar1.Maximum = CInt(Sequence.SequenceLenght)
            Me.HScrollBar1.Value = Me.TimeLeft
            Me.HScrollBar1.ViewWidth = Me.TimeWidth
        End If
        Me.HScrollBar1.StartUpdate(Sequence)
    End Sub

    ''' <summary>
    ''' Loop or region boundaries in seconds, drawn by DrawLeftRightLocator and used by
    ''' JumpToLeftLocator.
    ''' </summary>
    Public Property LeftLocator As Double

    Public Property RightLocator As Double
    ''' <summary>
    ''' Reads Sequence with no Nothing check, so it requires a bound sequence.
    ''' </summary>
    Public ReadOnly Property SongPosition As Double
        Get
            Return Sequence.GetSongPosition
        End Get
    End Property

    ''' <summary>
    ''' Returns the sequence's top-level track list, or Nothing when unbound. DrawTrack and
    ''' DrawStaticBlocks loop over it, and DropTrack inserts into and removes from the list it
    ''' returns.
    ''' </summary>
    Public Function Tracks() As List(Of TBaseTrack)
        If Sequence Is Nothing Then Return Nothing
        Return Sequence.TracksInHirachy
    End Function

    ''' <summary>
    ''' Clears ParentTrack so the track counts as top-level before it joins the top-level list. The
    ''' call does nothing without a sequence, and no redraw is triggered here.
    ''' </summary>
    Public Sub AddTrack(ByVal NewTrack As TBaseTrack)
        If Sequence IsNot Nothing Then
            NewTrack.ParentTrack = Nothing
            Sequence.TracksInHirachy.Add(NewTrack)
        End If
    End Sub

    ''' <summary>
    ''' Marks key presses whose only modifier is Alt as handled, so later handlers see them as
    ''' consumed. Alt is also the wheel modifier for time zoom.
    ''' </summary>
    Private Sub TimeLineControl_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.Modifiers.Equals(Keys.Alt) Then
            e.Handled = True
        End If
    End Sub
#End Region

#Region " On Click Actions (Ruler,Dynamic,Setting,Locator,xxx) "
    ''' <summary>
    ''' Moves playback to the left locator. The view only scrolls when the locator lies outside
    ''' [TimeLeft, TimeLeft + TimeWidth]. Example: with TimeLeft 10 and TimeWidth 20, a locator at
    ''' 35 puts 35 at the left edge, while a locator at 25 leaves the view where it is.
    ''' </summary>
    Public Sub JumpToLeftLocator()
        If Sequence IsNot Nothing Then Sequence.SetSongPosition(Me.LeftLocator)
        If (Me.LeftLocator < Me.TimeLeft) Or (Me.LeftLocator > Me.TimeLeft + Me.TimeWidth) Then
            Me.TimeLeft = Me.LeftLocator
        End If
        Me.UpdateTimeLine(TimeLineViewTypes.RulerView Or TimeLineViewTypes.BlockView)
    End Sub

    ''' <summary>
    ''' Requires a bound sequence; Sequence is used without a check.
    ''' </summary>
    Public Sub JumpToStart()
        Sequence.SetSongPosition(0)
        Me.TimeLeft = 0
        Me.UpdateTimeLine(TimeLineViewTypes.RulerView Or TimeLineViewTypes.BlockView)
    End Sub

    ''' <summary>
    ''' Puts the sequence end three quarters of the way across the view. Example: with a length of
    ''' 120 s and a width of 40 s, TimeLeft becomes 120 - 30 = 90. The result is not clamped, so a
    ''' length of 10 s with a width of 20 s gives TimeLeft -5 and the view starts before zero.
    ''' </summary>
    Public Sub JumpToEnd()
        Sequence.SetSongPosition(Sequence.SequenceLenght)
        Me.TimeLeft = Sequence.SequenceLenght - (Me.TimeWidth * 0.75)
        Me.UpdateTimeLine(TimeLineViewTypes.RulerView Or TimeLineViewTypes.BlockView)
    End Sub

    ''' <summary>
    ''' Clamps into the scrollbar range and repaints only the scrollbar. TimeLeft is unchanged;
    ''' HScrollBar1_Scroll is what copies the value into the view.
    ''' </summary>
    Public Sub SetHScrollBar(v As Double)
        If (v < Me.HScrollBar1.Minimum) Then v = Me.HScrollBar1.Minimum
        If (v > Me.HScrollBar1.Maximum) Then v = Me.HScrollBar1.Maximum
        Me.HScrollBar1.Value = v
        Me.HScrollBar1.pDraw.Invalidate()
    End Sub
#End Region


#Region "Ruler Data"
    ''' <summary>
    ''' Ruler input events, raised with the same sender and arguments received from pRuler. Drag
    ''' arguments are first converted to pRuler client coordinates.
    ''' </summary>
    Public Event OnRuler_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    Public Event OnRuler_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    Public Event OnRuler_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    Public Event OnRuler_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs)
    Public Event OnRuler_DragOver(ByVal sender As Object, ByVal e As DragEventArgs)
    Public Event OnRuler_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event OnRuler_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs)
    ''' <summary>
    ''' Pass-through colour properties for the three panels. DrawTrack and pBlock_Paint fill their
    ''' bitmaps with their own fixed colour, so the colour set here only shows where no bitmap is
    ''' drawn over it.
    ''' </summary>
    Public Property BlockViewBackColor As Color
        Get
            Return pBlock.BackColor
        End Get
        Set(value As Color)
            Me.pBlock.BackColor = value
        End Set
    End Property

    Public Property TrackViewBackColor As Color
        Get
            Return pTrack.BackColor
        End Get
        Set(value As Color)
            Me.pTrack.BackColor = value
        End Set
    End Property

    Public Property RulerViewBackColor As Color
        Get
            Return pRuler.BackColor
        End Get
        Set(value As Color)
            Me.pRuler.BackColor = value
        End Set
    End Property

#Region "Buffer Image"
    ''' <summary>
    ''' True when the ruler's cached bitmap is stale and must be rebuilt on the next paint.
    ''' UpdateTimeLine sets it and DrawRuler clears it.
    ''' </summary>
    Private _FirstImage As Boolean = True
#End Region
#Region "Draw Timeline and Block"
    Private Sub pRuler_Paint(sender As Object, e As PaintEventArgs) Handles pRuler.Paint
        ' Rebuild path: the old bitmap is disposed, and a new one the size of the panel is drawn
        ' with the static ruler content and then blitted with the overlays. Cache path: the bitmap
        ' is only blitted. If no bitmap exists yet, the flag is set and the handler calls itself
        ' once; the rebuild branch always creates a bitmap, so the recursion stops there.
        If _FirstImage Then
            If Me._Image IsNot Nothing Then
                Me._Image.Dispose()
                Me._Image = Nothing
            End If
            '-- Create Buffer Image                        
            Me._Image = New Bitmap(pRuler.Width, pRuler.Height)
            ' The buffer is sized to the panel at rebuild time, so a resize must go through
            ' UpdateTimeLine (see the pBlock resize handlers) for the sizes to match again.
            Dim ImgG As Graphics = Graphics.FromImage(Me._Image)
            Me.DrawRuler(ImgG)
            Me.DrawRulerImage(e.Graphics)
            _FirstImage = False
        Else
            If Me.DrawRulerImage(e.Graphics) = False Then
                _FirstImage = True
                Me.pRuler_Paint(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Blits the cached ruler, then draws the mouse-time line and the song-position marker live.
    ''' Those two can therefore move on a plain Invalidate without a rebuild. Returns False only
    ''' when no bitmap exists.
    ''' </summary>
    Private Function DrawRulerImage(ByVal gfx As Graphics) As Boolean
        If (Me._Image Is Nothing) Then Return False
        '-- Draw Buffer Image
        gfx.DrawImageUnscaled(Me._Image, 0, 0)
        Me.DrawSelection(gfx)
        Me.DrawSongpositionMarker(gfx)
        Return True
    End Function

    ''' <summary>
    ''' Draw order decides what overlaps what: grid and labels first, then selected-block times and
    ''' locators, then the end-of-sequence shading darkens all of these beyond the end. The end line
    ''' and its time-code text are drawn last, on top of the shading.
    ''' </summary>
    Private Sub DrawRuler(gfx As Graphics)
#Region " Draw Ruler "
        _FirstImage = False
        '-- Draw Ruler
        Me.DrawTimeLine(gfx)
        Me.DrawSelectedBlockTimes(gfx)
        Me.DrawLeftRightLocator(gfx)
        Me.DrawEndOfSequence(gfx)
        Me.DrawEndOfBlock(gfx)
        Me.DrawEndOfSequenceText(gfx)
#End Region
    End Sub

    ''' <summary>
    ''' The label and tick spacing comes from TimeSlices_Ruler, so the spacing grows as the view
    ''' zooms out.
    ''' </summary>
    Private Sub DrawTimeLine(ByVal gfx As Graphics)
        Dim fHours As Double = 1
        Dim fMin As Double = 0.1
        Me.TimeSlices_Ruler(fHours, fMin)

        If Not (pRuler Is Nothing) Then
            Dim h As Integer = pRuler.Height
            '-- Calc Fisrt visible Line (The Minute) FROM
            Dim from = (Int(Me.TimeLeft / fHours) * fHours) - fHours
            Dim [to] = (from + Me.PixelToTime(Me.pRuler.Width)) + (fHours * 2)


            'Draw SEC Lines
            If fHours = 1 Then
                ' At the finest zoom (label step 1 s, TimeWidth under 15), minor ticks fall every
                ' 1/Resolution seconds. That is the same grid GetClosestQuantizePosition rounds
                ' to. Otherwise the minor step from TimeSlices_Ruler is used. Minor ticks are 8 px
                ' tall at the bottom edge.
                For t As Double = from To [to] Step 1 / Resolution
                    Dim item As Single = Me.TimeToPixel(t - Me.TimeLeft)
                    gfx.DrawLine(SystemPens.ControlLight, New Point(item, h - 8), New Point(item, h))
                Next
            Else
                For t As Double = from To [to] Step fMin
                    Dim item As Single = Me.TimeToPixel(t - Me.TimeLeft)
                    gfx.DrawLine(SystemPens.ControlLight, New Point(item, h - 8), New Point(item, h))
                Next
            End If
            '-- Draw Hour and Minute Text
            Dim Pen As New Pen(Color.FromArgb(65, 65, 65))
            ' Major lines are 15 px tall, with the time-code label drawn 35 px above the bottom
            ' and starting at the line.
            For t As Double = from To [to] Step fHours
                Dim rulerText As String = Me.TimeToTimeCodeString(t)
                Dim item As Single = Me.TimeToPixel(t - Me.TimeLeft)

                gfx.DrawLine(Pen, New Point(item, h - 15), New Point(item, h))
                gfx.DrawString(rulerText, Me.Font_Ruler, SystemBrushes.ControlText, New Point(item, h - 35))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Shows the start and end times of each selected block on the ruler. A block is skipped when
    ''' it lies wholly outside the visible time span, or when its last painted DrawingRectangle is
    ''' above or below the block view.
    ''' </summary>
    Private Sub DrawSelectedBlockTimes(ByVal gfx As Graphics)
        Dim lstSelected As List(Of V3D.TBaseBlock) = Me.GetSelectedBlocks
        'Draw Time on Len Change
        For Each Block As V3D.TBaseBlock In lstSelected
            Dim v_draw As Boolean = True
            If Block.StartTime > TimeLeft + TimeWidth Then v_draw = False
            If (Block.StartTime + Block.LengthTime) < TimeLeft Then v_draw = False
            If Block.DrawingRectangle.Top > pBlock.DisplayRectangle.Bottom Then v_draw = False
            If Block.DrawingRectangle.Bottom < 0 Then v_draw = False
            If v_draw Then
                Dim xp1 As Integer = Me.TimeToPixel(Block.StartTime - TimeLeft)
                Dim xp2 As Integer = Me.TimeToPixel((Block.StartTime + Block.LengthTime) - TimeLeft)
                ' Nothing is drawn unless the start pixel lies strictly inside the view, so a
                ' selected block that starts left of the view shows no times even when its end is
                ' visible.
                If xp1 > 0 And xp1 < pBlock.DisplayRectangle.Width Then
                    gfx.DrawLine(Pens.Green, xp1, gfx.VisibleClipBounds.Bottom - 30, xp1, gfx.VisibleClipBounds.Bottom)
                    gfx.DrawLine(Pens.Green, xp2, gfx.VisibleClipBounds.Bottom - 30, xp2, gfx.VisibleClipBounds.Bottom)
                    Dim t1 = New Globals.TTimeCode(Block.StartTime, Me._Resolution).ToString
                    Dim t2 = New Globals.TTimeCode((Block.StartTime + Block.LengthTime), Me._Resolution).ToString
                    Dim textSize As SizeF = gfx.MeasureString(t1, Me.Font)
                    ' The start label is right-aligned to the left of its line and the end label
                    ' starts right of its line. The end label is left out when both times map to
                    ' the same pixel, so the two labels do not overlap.
                    gfx.DrawString(t1, Me.Font, Brushes.Green, xp1 - textSize.Width, 2)
                    If xp1 <> xp2 Then gfx.DrawString(t2, Me.Font, Brushes.Green, xp2, 2)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns early when the locator range lies wholly left or right of the view. Otherwise it
    ''' draws two 9 px triangles facing inward at the two locators and a bar between them, using the
    ''' highlight colour while the sequence loops.
    ''' </summary>
    Private Sub DrawLeftRightLocator(ByVal gfx As Graphics)
        If (Me.RightLocator < Me.TimeLeft) Then Return
        If (Me.LeftLocator > (Me.TimeLeft + Me.TimeWidth)) Then Return
        Dim LocatorIconHeight As Integer = 9
        Dim Px1 As Integer = Me.TimeToPixel(Me.LeftLocator - Me.TimeLeft)
        Dim Px2 As Integer = Me.TimeToPixel(Me.RightLocator - Me.TimeLeft)
        Dim y As Integer = CInt(gfx.VisibleClipBounds.Bottom - LocatorIconHeight)
        Dim leftIcon() As System.Drawing.Point = {New Point(Px1, y + LocatorIconHeight), New Point(Px1, y), New Point(Px1 + 8, y + LocatorIconHeight)}
        Dim rightIcon() As System.Drawing.Point = {New Point(Px2 - 8 - 1, y + LocatorIconHeight), New Point(Px2, y), New Point(Px2, y + LocatorIconHeight)}
        Dim br As New Drawing.SolidBrush(Color.FromArgb(60, 90, 90))
        If Sequence IsNot Nothing Then
            If Sequence.LoopState Then
                br = New SolidBrush(SystemColors.Highlight)
            End If
        End If
        gfx.FillPolygon(br, leftIcon)
        gfx.FillPolygon(br, rightIcon)
        ' The bar starts 0.8 × 9 = 7.2 px below the icon top, which is 1.8 px above the bottom
        ' edge. Only about a 2 px strip of the 9 px bar is therefore visible inside the ruler.
        gfx.FillRectangle(br, Px1, y + (LocatorIconHeight * 0.8F), Px2 - Px1, LocatorIconHeight)
    End Sub

    ''' <summary>
    ''' Snaps the playback time to the frame grid, subtracts TimeLeft and converts it to a pixel. It
    ''' draws a pentagon pointing down, 16 px tall, with its tip 35 px above the bottom, and a line
    ''' from the tip to the bottom. Without a sequence the marker sits at time 0.
    ''' </summary>
    Private Sub DrawSongpositionMarker(ByVal gfx As Graphics)
        Dim seconds As Double = 0
        If Sequence IsNot Nothing Then seconds = Sequence.GetSongPosition()
        seconds = Me.GetClosestQuantizePosition(seconds) - Me.TimeLeft
        Dim PosPixel As Integer = Me.TimeToPixel(seconds)

        Dim Ystart As Integer = Me.pRuler.Height - 35
        Dim Points As New List(Of Point)
        Points.AddRange({New Point(PosPixel, Ystart),
                         New Point(PosPixel - 4, Ystart - 4),
                         New Point(PosPixel - 4, Ystart - 16),
                         New Point(PosPixel + 4, Ystart - 16),
                         New Point(PosPixel + 4, Ystart - 4)})
        gfx.FillPolygon(SystemBrushes.Info, Points.ToArray)
        gfx.DrawLine(SystemPens.Info, New Point(PosPixel, Ystart), New Point(PosPixel, Me.pRuler.Height))
    End Sub
    ''' <summary>
    ''' Uses Sequence without a check. It is only reached from the block view's paint path, which
    ''' returns earlier when no sequence is bound.
    ''' </summary>
    Private Sub DrawSongpositionMarkerInBlocks(ByVal gfx As Graphics)
        Dim seconds As Double = Sequence.GetSongPosition()
        seconds = Me.GetClosestQuantizePosition(seconds) - Me.TimeLeft

        Dim PosPixel As Integer = Me.TimeToPixel(seconds)
        gfx.DrawLine(SystemPens.Info, New Point(PosPixel, 0), New Point(PosPixel, Me.pBlock.Height))
    End Sub

    ''' <summary>
    ''' Draws the sequence length as a time code just right of the end line. It is skipped when the
    ''' end pixel is outside the drawing area.
    ''' </summary>
    Private Sub DrawEndOfSequenceText(ByVal gfx As Graphics)
        If (Me.Sequence Is Nothing) Then Return
        Dim pos As Integer = Me.TimeToPixel(Me.Sequence.SequenceLenght - Me.TimeLeft)
        If (pos < 0) Then Return
        If (pos > gfx.VisibleClipBounds.Width) Then Return
        Dim s As String = Me.TimeToTimeCodeString(Me.Sequence.SequenceLenght)
        gfx.DrawString(s, Globals.Fonts.DefaultFont, SystemBrushes.Highlight, New Point(pos + 4, 2))
    End Sub

    ''' <summary>
    ''' A vertical line at the snapped time under the mouse in the block view. pBlock_MouseMove
    ''' updates _MousePositionTime and invalidates the ruler, so this line follows the mouse without
    ''' a rebuild.
    ''' </summary>
    Private Sub DrawSelection(ByVal gfx As Graphics)
        Dim pos As Integer = Me.TimeToPixel((Me._MousePositionTime - Me.TimeLeft))
        gfx.DrawLine(SystemPens.ControlLight, pos, 0, pos, gfx.VisibleClipBounds.Bottom)
    End Sub
#End Region

#Region "Calc Time Slice and Text for Ruler"
    ''' <summary>
    ''' Picks the label step (majorStep) and minor tick step (minorStep) in seconds from the visible
    ''' span. The checks run in rising order and each match overwrites the previous one, so the
    ''' largest threshold not above TimeWidth wins. Example: TimeWidth 200 meets 150 but not 500,
    ''' giving labels every 30 s and ticks every 5 s, about seven labels across. A negative width
    ''' keeps the 1 s / 0.1 s defaults.
    ''' </summary>
    Private Sub TimeSlices_Ruler(ByRef majorStep As Double, ByRef minorStep As Double)
        Dim fHours As Double = 1
        Dim fMinutes As Double = 0.1
        If Me.TimeWidth >= 0 Then
            fHours = 1 : fMinutes = 0.1
        End If

        If Me.TimeWidth >= 15 Then
            fHours = 5 : fMinutes = 1
        End If

        If Me.TimeWidth >= 80 Then
            fHours = 10 : fMinutes = 1
        End If

        If Me.TimeWidth >= 150 Then
            fHours = 30 : fMinutes = 5
        End If
        If Me.TimeWidth >= 500 Then
            fHours = 60 : fMinutes = 10
        End If
        If Me.TimeWidth >= 1400 Then
            fHours = 5 * 60 : fMinutes = 30
        End If
        If Me.TimeWidth >= 4500 Then
            fHours = 60 * 10 : fMinutes = 60
        End If
        If Me.TimeWidth >= 10000 Then
            fHours = 30 * 60 : fMinutes = 60 * 5
        End If
        If Me.TimeWidth >= 31000 Then
            fHours = 5 * 60 * 60 : fMinutes = 60 * 60
        End If
        majorStep = fHours
        minorStep = fMinutes
    End Sub

#End Region

#Region "Ruler Events"
    Private Sub pRuler_MouseDown(sender As Object, e As MouseEventArgs) Handles pRuler.MouseDown
        RaiseEvent OnRuler_MouseDown(sender, e)
    End Sub

    Private Sub pRuler_MouseMove(sender As Object, e As MouseEventArgs) Handles pRuler.MouseMove
        RaiseEvent OnRuler_MouseMove(sender, e)
    End Sub

    Private Sub pRuler_MouseUp(sender As Object, e As MouseEventArgs) Handles pRuler.MouseUp
        RaiseEvent OnRuler_MouseUp(sender, e)
    End Sub

    ''' <summary>
    ''' DragEventArgs carry screen coordinates. A copy with pRuler client coordinates is raised, and
    ''' the effect chosen by subscribers is copied back so it reaches the drag source. The DragOver
    ''' and DragDrop handlers below work the same way.
    ''' </summary>
    Private Sub pRuler_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs) Handles pRuler.DragEnter
        Dim pDrop As System.Drawing.Point = pRuler.PointToClient(New System.Drawing.Point(e.X, e.Y))
        Dim raiseEvent2 As New DragEventArgs(e.Data, e.KeyState, pDrop.X, pDrop.Y, e.AllowedEffect, e.Effect)
        RaiseEvent OnRuler_DragEnter(sender, raiseEvent2)
        e.Effect = raiseEvent2.Effect
    End Sub

    Private Sub pRuler_DragOver(ByVal sender As Object, ByVal e As DragEventArgs) Handles pRuler.DragOver
        Dim pDrop As System.Drawing.Point = pRuler.PointToClient(New System.Drawing.Point(e.X, e.Y))
        Dim raiseEvent2 As New DragEventArgs(e.Data, e.KeyState, pDrop.X, pDrop.Y, e.AllowedEffect, e.Effect)
        RaiseEvent OnRuler_DragOver(sender, raiseEvent2)
        e.Effect = raiseEvent2.Effect
    End Sub

    Private Sub pRuler_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pRuler.DragLeave
        RaiseEvent OnRuler_DragLeave(sender, e)
    End Sub

    Private Sub pRuler_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles pRuler.DragDrop
        Dim pDrop As System.Drawing.Point = pRuler.PointToClient(New System.Drawing.Point(e.X, e.Y))
        Dim raiseEvent2 As New DragEventArgs(e.Data, e.KeyState, pDrop.X, pDrop.Y, e.AllowedEffect, e.Effect)
        RaiseEvent OnRuler_DragDrop(sender, raiseEvent2)
        e.Effect = raiseEvent2.Effect
    End Sub
#End Region

#End Region

#Region "Track Data"
    Public Event OnTrackView_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    Public Event OnTrackView_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    Public Event OnTrackView_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    Public Event OnTrackView_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs)
    Public Event OnTrackView_DragOver(ByVal sender As Object, ByVal e As DragEventArgs)
    Public Event OnTrackView_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event OnTrackView_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs)

#Region "Buffer Image"
    ''' <summary>
    ''' True when the track list's cached bitmap is stale. It is cleared inside DrawTrack, not in
    ''' the paint handler.
    ''' </summary>
    Private _FirstImage_Track As Boolean = True
#End Region
#Region "Draw Tracks"
    ''' <summary>
    ''' Without a sequence nothing is drawn, so the panel shows only its own background. The rebuild
    ''' and cache branches follow the ruler's scheme, including the single recursive retry when no
    ''' bitmap exists.
    ''' </summary>
    Private Sub pTrack_Paint(sender As Object, e As PaintEventArgs) Handles pTrack.Paint
        If Sequence Is Nothing Then Return
        '-- Draw Track
        If _FirstImage_Track Then
            If Me._Image_Track IsNot Nothing Then
                Me._Image_Track.Dispose()
                Me._Image_Track = Nothing
            End If
            '-- Create Buffer Image                        
            Me._Image_Track = New Bitmap(pTrack.Width, pTrack.Height)
            ' Rebuilding also refills lstDrawTracks_BlockView, which every hit test in both panels
            ' relies on. A track view that has never painted therefore means no tracks can be
            ' found under the mouse.
            Dim ImgG As Graphics = Graphics.FromImage(Me._Image_Track)
            Me.DrawTrack(ImgG)
            Me.DrawTrackImage(e.Graphics)
        Else
            If Me.DrawTrackImage(e.Graphics) = False Then
                _FirstImage_Track = True
                Me.pTrack_Paint(sender, e)
            End If
        End If

    End Sub
    ''' <summary>
    ''' The track list has no live overlays; it blits the cached bitmap and reports False only when
    ''' none exists.
    ''' </summary>
    Private Function DrawTrackImage(ByVal gfx As Graphics) As Boolean
        If (Me._Image_Track Is Nothing) Then Return False
        '-- Draw Buffer Image
        gfx.DrawImageUnscaled(Me._Image_Track, 0, 0)
        Return True
    End Function
    ''' <summary>
    ''' Lays out and paints all rows and sets the vertical scroll range. Tracks flagged LockOnTop
    ''' are drawn first from y = 0. The rest start below them, shifted up by the scroll value, and
    ''' are clipped so they slide under the locked band.
    ''' </summary>
    Private Sub DrawTrack(ByVal gfx As Graphics)
        '-- Fill Background
        Dim backBrush As New SolidBrush(Color.FromArgb(25, 25, 25))
        gfx.FillRectangle(backBrush, pTrack.DisplayRectangle)
        _FirstImage_Track = False
        Dim Top As Integer = 0
        Dim LockedTracks = New List(Of V3D.TBaseTrack)
        Dim LockedTracksHeight As Integer = 0
        Me.lstDrawTracks_BlockView.Clear() 'Clear Drawing Tracks
        'Draw Locked Tracks on top
        For Each item As V3D.TBaseTrack In Tracks()
            ' LockedTracksHeight ends up as the bottom of the locked band, because Top has been
            ' advanced past every locked row and its expanded children.
            If item.LockOnTop Then
                DrawingBackGround(gfx, item, Top, 0)
                LockedTracksHeight = Top
            End If
        Next
        'Set ClippingRgion to all tracks
        Dim v_rect As New Rectangle(0, Top, pTrack.Width, pTrack.Height - Top)
        ' Clipping keeps scrolled rows out of the locked band. Rows hidden under it can still be
        ' added to lstDrawTracks_BlockView, but the locked rows were added first, so
        ' GetTrackAtPoint finds them first.
        gfx.SetClip(v_rect)
        Top = Top + (VScrollBar1.Value * -1)  'Scroller
        ' Reset after the locked pass, so the scroll range counts only the unlocked rows and their
        ' expanded children.
        TempValue_AllTracksHeight = 0
        For Each item As V3D.TBaseTrack In Tracks()
            If Not item.LockOnTop Then
                DrawingBackGround(gfx, item, Top, 0)
            End If
        Next
        gfx.ResetClip()
        'Draw Scrollbar
        Dim i As Integer = pTrack.Height - LockedTracksHeight
        If i < 0 Then i = 0
        ' The scroll range is the height of the unlocked rows minus the space left below the
        ' locked band, plus 60 px of slack. Example: a 400 px panel with a 50 px locked band
        ' leaves 350 px; with 1000 px of rows, Maximum is 710 and LargeChange is 35.
        Dim iMax As Integer = TempValue_AllTracksHeight - i + 60
        If iMax < 0 Then iMax = 0
        VScrollBar1.LargeChange = i / 10
        VScrollBar1.Maximum = iMax
    End Sub

    ''' <summary>
    ''' Recursive row layout. Each level indents 15 px, and the row height is Track.Height times
    ''' TrackZoomFactor. DrawingRectangle is stored on the track for later hit testing and painting.
    ''' Top is passed ByRef, so each call moves it down by its own row height and any expanded
    ''' children follow directly under their parent.
    ''' </summary>
    Private Sub DrawingBackGround(ByVal gfx As Graphics, ByVal Track As TBaseTrack, ByRef Top As Integer, ByVal Level As Integer)
        '  1 Init
        Dim Left As Integer = 15 * Level
        Dim TrackPosition As New Rectangle(Left, Top, pTrack.Width - Left, CInt(Track.Height * Me.TrackZoomFactor))
        Track.DrawingRectangle = TrackPosition
        '  2 Check if Position within visible Area
        Dim bDraw As Boolean = True
        ' Only rows in the visible vertical range are painted and added to
        ' lstDrawTracks_BlockView, so hit testing finds only rows that were laid out on screen.
        If TrackPosition.Top > pTrack.Bottom Then bDraw = False
        If TrackPosition.Bottom < 0 Then bDraw = False
        '  3 If Tru Paint
        If bDraw Then
            Track.PaintTrack(gfx)
            Me.lstDrawTracks_BlockView.Add(Track)
        End If
        '  4 Add Height to next Top
        TempValue_AllTracksHeight += Track.Height * Me.TrackZoomFactor
        ' Height times zoom is a Single, narrowed to Integer with VB rounding. Example: height 30
        ' at zoom 1.25 gives 37.5, which rounds to 38. The row rectangle uses CInt on the same
        ' product, so rows and offsets stay in step.
        Top += (Track.Height * Me.TrackZoomFactor)
        '  5 Expanded Sub Tracks
        If Track.Expandet Then
            For Each SubTrack As V3D.TBaseTrack In Track.Tracks
                DrawingBackGround(gfx, SubTrack, Top, Level + 1)
            Next
        End If
        '  5 Draw Insert Marker
        If Track Is Me.DropMarkerTrack Then
            Select Case Me.DropMarkerPosition

                Case DropMarkerPositions.Top
                    gfx.DrawLine(Pens.Green, TrackPosition.Left, TrackPosition.Top + 4, TrackPosition.Right, TrackPosition.Top + 4)
                Case DropMarkerPositions.Middle
                    Dim h As Integer = TrackPosition.Height / 2
                    gfx.DrawLine(Pens.Green, TrackPosition.Left, TrackPosition.Top + h, TrackPosition.Right, TrackPosition.Top + h)
                Case DropMarkerPositions.Bottom
                    gfx.DrawLine(Pens.Green, TrackPosition.Left, TrackPosition.Bottom - 4, TrackPosition.Right, TrackPosition.Bottom - 4)
            End Select
        End If
        If Globals.GlobalSettings.setting_Sequencer.TrackHighlighting Then
            ' Only the last mouse Y matters here. X is fixed 10 px from the right edge, which lies
            ' inside every row's rectangle whatever its indent. The row under that Y gets a
            ' translucent highlight.
            Dim MouseMovePoint = New Point(pTrack.Width - 10, LastMovePoint.Y)
            If TrackPosition.Contains(MouseMovePoint) Then
                Dim backBrush As New SolidBrush(Color.FromArgb(30, SystemColors.Highlight))
                gfx.FillRectangle(backBrush, TrackPosition)
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Records the point for row highlighting and clears any stale drag source before passing the
    ''' press to the row under the mouse and then to subscribers.
    ''' </summary>
    Private Sub pTrack_MouseDown(sender As Object, e As MouseEventArgs) Handles pTrack.MouseDown
        If Sequence Is Nothing Then Return
        LastMovePoint = e.Location
        Track_DragSource = Nothing
        Dim track As TBaseTrack = Me.GetTrackAtPoint(e.Location)
        If track IsNot Nothing Then track.OnMouseDown(sender, e)
        RaiseEvent OnTrackView_MouseDown(sender, e)
    End Sub

    ''' <summary>
    ''' Tracks which row the mouse is over in _LastTrack, so rows get leave and enter calls when the
    ''' hovered row changes. The move is then passed on, a row drag may start, and the row highlight
    ''' is redrawn.
    ''' </summary>
    Private Sub pTrack_MouseMove(sender As Object, e As MouseEventArgs) Handles pTrack.MouseMove
        If Sequence Is Nothing Then Return
        LastMovePoint = e.Location
        Dim Track As TBaseTrack = Me.GetTrackAtPoint(e.Location)
        If Track IsNot _LastTrack Then
            If _LastTrack IsNot Nothing Then
                _LastTrack.OnMouseLeave(sender, New EventArgs)
            End If
            If Track IsNot Nothing Then
                Track.OnMouseEnter(sender, New EventArgs)
            End If
            _LastTrack = Track
        End If
        If Track IsNot Nothing Then Track.OnMouseMove(sender, e)
        ' Moving with the left button held from a track's grip starts the track drag.
        If e.Button = MouseButtons.Left AndAlso Track IsNot Nothing AndAlso Track_DragSource Is Nothing Then StartTrackDrag(Track, e)
        RaiseEvent OnTrackView_MouseMove(sender, e)
        Me.UpdateTrackMarker()
    End Sub

    ''' <summary>
    ''' Resets the stored point to (0, 0) and sends a leave call to the last hovered row, so the
    ''' next move into the panel sends a fresh enter call.
    ''' </summary>
    Private Sub pTrack_MouseLeave(sender As Object, e As EventArgs) Handles pTrack.MouseLeave
        LastMovePoint = Point.Empty
        If _LastTrack IsNot Nothing Then
            _LastTrack.OnMouseLeave(sender, e)
            _LastTrack = Nothing
        End If
    End Sub

    ''' <summary>
    ''' A row can set IsHandled during OnMouseUp to stop the public event. A release over empty
    ''' space clears the block selection. The drag source is always cleared, so a finished or failed
    ''' drag cannot leave the control in drag mode.
    ''' </summary>
    Private Sub pTrack_MouseUp(sender As Object, e As MouseEventArgs) Handles pTrack.MouseUp
        If Sequence Is Nothing Then Return
        Dim handled As Boolean = False
        LastMovePoint = e.Location
        Dim Track As TBaseTrack = Me.GetTrackAtPoint(e.Location)
        If Track IsNot Nothing Then
            Track.OnMouseUp(sender, e)
            handled = Track.IsHandled
        Else
            Me.DeSelectAllBlocks()
        End If
        If Not handled Then
            RaiseEvent OnTrackView_MouseUp(sender, e)
        End If
        Track_DragSource = Nothing
    End Sub

    ''' <summary>
    ''' Passes wheel input on the track list to the block view handler, so Ctrl, Shift, Alt and
    ''' plain wheel behave the same over both panels.
    ''' </summary>
    Private Sub pTrack_MouseWheel(sender As Object, e As MouseEventArgs) Handles pTrack.MouseWheel
        If Sequence Is Nothing Then Return
        Me.pBlock_MouseWheel(sender, e)
    End Sub
    Private Sub pTrack_DragEnter(sender As Object, e As DragEventArgs) Handles pTrack.DragEnter
        ' Drag enter, over and leave events of this panel are raised with e unchanged, so their X
        ' and Y are screen coordinates. Only DragDrop converts them to pTrack client coordinates.
        If Sequence Is Nothing Then Return
        RaiseEvent OnTrackView_DragEnter(sender, e)
    End Sub
    Private Sub pTrack_DragOver(sender As Object, e As DragEventArgs) Handles pTrack.DragOver
        If Sequence Is Nothing Then Return
        ' A track dragged from this view is moved by the control itself.
        If Track_DragSource IsNot Nothing Then TrackDragOver(sender, e) : Return
        RaiseEvent OnTrackView_DragOver(sender, e)
    End Sub
    Private Sub pTrack_DragLeave(sender As Object, e As EventArgs) Handles pTrack.DragLeave
        If Sequence Is Nothing Then Return
        RaiseEvent OnTrackView_DragLeave(sender, e)
    End Sub
    Private Sub pTrack_DragDrop(sender As Object, e As DragEventArgs) Handles pTrack.DragDrop
        If Sequence Is Nothing Then Return
        ' A row dropped from this panel is moved by DropTrack. Any other drop is raised with
        ' coordinates converted to pTrack, and the effect is not copied back.
        If Track_DragSource IsNot Nothing Then DropTrack(sender, e) : Return
        Dim pDrop As System.Drawing.Point = pTrack.PointToClient(New System.Drawing.Point(e.X, e.Y))
        Dim raiseEvent2 As New DragEventArgs(e.Data, e.KeyState, pDrop.X, pDrop.Y, e.AllowedEffect, e.Effect)
        RaiseEvent OnTrackView_DragDrop(sender, raiseEvent2)
    End Sub

#Region "Update Track Marker"
    ''' <summary>
    ''' With highlighting on, every mouse move rebuilds the whole track bitmap so the highlight
    ''' follows the cursor.
    ''' </summary>
    Private Sub UpdateTrackMarker()
        If Globals.GlobalSettings.setting_Sequencer.TrackHighlighting Then
            Me.UpdateTimeLine(TimeLineViewTypes.TrackView)
        End If
    End Sub
#End Region

#Region "Track Drag and Drop"
    ''' <summary>
    ''' Works on the list GetSelectedTracks builds, so changing Selected does not disturb the loop.
    ''' No redraw is triggered here.
    ''' </summary>
    Public Sub DeSelectAllTracks()
        For Each Track In GetSelectedTracks()
            Track.Selected = False
        Next
    End Sub

    ''' <summary>
    ''' DoDragDrop does not return until the drag ends. Track_DragSource therefore stays set for the
    ''' whole drag, which is how pTrack_DragOver and pTrack_DragDrop recognise the row. Move and
    ''' Scroll are the allowed effects; TrackDragOver uses Scroll to mean placing the row beside
    ''' another row rather than moving it into one.
    ''' </summary>
    Private Sub StartTrackDrag(ByVal Track As TBaseTrack, ByVal e As MouseEventArgs)
        If Track.AllowDragDrop Then
            If Track.rc_DragDropGrid.Contains(e.Location) Then
                Track_DragSource = Track
                Me.DoDragDrop(Track, DragDropEffects.Move Or DragDropEffects.Scroll)
                Track_DragSource = Nothing
                Return
            End If
            Track_DragSource = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Chooses the drop meaning from the row under the pointer. Over itself: None. Over empty
    ''' space: Move, to top level. Over a container row that is not below the dragged row: Move, to
    ''' become its child. Over a container below the dragged row: None, since the row cannot be
    ''' moved into its own descendant. Over any other row: Scroll, to place it above or below that
    ''' row.
    ''' </summary>
    Private Sub TrackDragOver(ByVal sender As Object, ByVal e As DragEventArgs)
        Dim pDrop As System.Drawing.Point = pTrack.PointToClient(New System.Drawing.Point(e.X, e.Y))
        Dim Track As TBaseTrack = Me.GetTrackAtPoint(New System.Drawing.Point(pDrop.X, pDrop.Y))
        If Track Is Track_DragSource Then
            e.Effect = DragDropEffects.None
            Return
        End If
        If Track Is Nothing Then
            e.Effect = DragDropEffects.Move
            Return
        End If
        If Track.IsContainer Then
            If IsChildTrackOf(Track, Track_DragSource) Then
                e.Effect = DragDropEffects.None
                Return
            End If
            e.Effect = DragDropEffects.Move
            Return
        End If
        e.Effect = DragDropEffects.Scroll
    End Sub

    ''' <summary>
    ''' Walks up the ParentTrack chain from Track and returns True as soon as ParentTrack appears. A
    ''' row is not its own child here; the self case is handled separately by the caller.
    ''' </summary>
    Private Function IsChildTrackOf(ByVal Track As TBaseTrack, ByVal ParentTrack As TBaseTrack) As Boolean
        If Track.ParentTrack Is Nothing Then
            Return False
        ElseIf Track.ParentTrack Is ParentTrack Then
            Return True
        Else
            Return IsChildTrackOf(Track.ParentTrack, ParentTrack)
        End If
    End Function

    ''' <summary>
    ''' Subscribers to BeforeTrackDrop can veto the move through the ByRef Cancel. The row is then
    ''' taken out of its current list, either its parent's children or the top-level list, and
    ''' inserted again according to the effect TrackDragOver left in e.Effect.
    ''' </summary>
    Private Function DropTrack(ByVal sender As Object, ByVal e As DragEventArgs) As Boolean
        If Track_DragSource Is Nothing Then Return False
        Dim pDrop As System.Drawing.Point = pTrack.PointToClient(New System.Drawing.Point(e.X, e.Y))
        Dim DestinationTrack As TBaseTrack = Me.GetTrackAtPoint(New System.Drawing.Point(pDrop.X, pDrop.Y))
        Dim Cancel As Boolean = False
        RaiseEvent BeforeTrackDrop(Track_DragSource, DestinationTrack, Cancel)
        If Cancel Then Return False
        If Track_DragSource.ParentTrack IsNot Nothing Then
            Track_DragSource.ParentTrack.ChildTracks().Remove(Track_DragSource)
        ElseIf Tracks().Contains(Track_DragSource) Then
            Tracks().Remove(Track_DragSource)
        End If
        ' Scroll is only chosen with a row under the pointer, so DestinationTrack is not Nothing
        ' here. Dropping on the upper half inserts before it and dropping on the lower half
        ' inserts after it. The index is read after the removal, so moves within one list land
        ' correctly. Example: [A, B, C] with A dropped on C's lower half becomes [B, C] and then
        ' [B, C, A].
        If e.Effect = DragDropEffects.Scroll Then
            If pDrop.Y <= DestinationTrack.DrawingRectangle.Top + DestinationTrack.DrawingRectangle.Height / 2 Then
                If DestinationTrack.ParentTrack IsNot Nothing Then
                    Dim index As Integer = DestinationTrack.ParentTrack.ChildTracks().IndexOf(DestinationTrack)
                    DestinationTrack.ParentTrack.ChildTracks().Insert(index, Track_DragSource)
                Else : Tracks().Insert(Tracks().IndexOf(DestinationTrack), Track_DragSource)
                End If
            ElseIf DestinationTrack.ParentTrack IsNot Nothing Then
                Dim index As Integer = DestinationTrack.ParentTrack.ChildTracks().IndexOf(DestinationTrack)
                DestinationTrack.ParentTrack.ChildTracks().Insert(index + 1, Track_DragSource)
            Else : Tracks().Insert(Tracks().IndexOf(DestinationTrack) + 1, Track_DragSource)
            End If
            ' The moved row takes the destination's parent, and ParentTrackGUID mirrors that
            ' parent's GUID, or Guid.Empty for top level, so the stored link matches the new
            ' place.
            Track_DragSource.ParentTrack = DestinationTrack.ParentTrack
            Track_DragSource.ParentTrackGUID = If(DestinationTrack.ParentTrack Is Nothing, Guid.Empty, CType(DestinationTrack.ParentTrack, Globals.TBaseShowTime).GUID)
        Else
            ' In the Move case the row becomes the last child of the destination, or the last
            ' top-level row when dropped on empty space.
            Track_DragSource.ParentTrack = DestinationTrack
            If DestinationTrack IsNot Nothing Then
                Track_DragSource.ParentTrackGUID = CType(DestinationTrack, Globals.TBaseShowTime).GUID
                DestinationTrack.ChildTracks().Add(Track_DragSource)
            Else
                Track_DragSource.ParentTrackGUID = Guid.Empty
                Tracks().Add(Track_DragSource)
            End If
        End If
        Me.UpdateTimeLine(TimeLineViewTypes.All)
        Track_DragSource = Nothing
        Return True
    End Function
#End Region

#End Region


#Region "Block Datas"
    ''' <summary>
    ''' Block view input events, raised after the block and track under the mouse have had their own
    ''' handlers. Drag arguments are converted to pBlock coordinates.
    ''' </summary>
    Public Event OnBlockView_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    Public Event OnBlockView_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    Public Event OnBlockView_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    Public Event OnBlockView_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs)
    Public Event OnBlockView_DragOver(ByVal sender As Object, ByVal e As DragEventArgs)
    Public Event OnBlockView_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event OnBlockView_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)

#Region "Buffer Image"
    ''' <summary>
    ''' True when the block view's cached bitmap is stale. It is cleared inside DrawStaticBlocks.
    ''' </summary>
    Private _FirstImage_Block As Boolean = True
#End Region
#Region "Draw Blocks"
    ''' <summary>
    ''' Blocks painted with PaintAsGhost at their own time inside their parent track's row. Outside
    ''' code fills and clears this list; the control only draws it.
    ''' </summary>
    Public GhostBlocks As New List(Of TBaseBlock)

    ''' <summary>
    ''' Without a sequence the panel shows instructions in place of blocks. On rebuild the layers
    ''' are drawn in order: beat grid lines, blocks, ghost blocks, selection frame, snap lines and
    ''' beat lines, so later layers cover earlier ones. The song-position line is drawn live over
    ''' the cached bitmap.
    ''' </summary>
    Private Sub pBlock_Paint(sender As Object, e As PaintEventArgs) Handles pBlock.Paint
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        If Sequence Is Nothing Then
            Me.DrawNowSequenceSelected(sender, e)
            Return
        End If
        '-- Draw Blockview
        If _FirstImage_Block Then
            If Me._Image_Block IsNot Nothing Then
                Me._Image_Block.Dispose()
                Me._Image_Block = Nothing
            End If
            '-- Create Buffer Image                        
            Me._Image_Block = New Bitmap(pBlock.Width, pBlock.Height)
            Dim ImgG As Graphics = Graphics.FromImage(Me._Image_Block)
            Dim backBrush As New SolidBrush(Color.FromArgb(25, 25, 25))
            ImgG.FillRectangle(backBrush, e.ClipRectangle)
            Me.DrawTimeLine_Block(ImgG)
            Me.DrawStaticBlocks(ImgG)
            Me.DrawGhostBlocks(ImgG)
            Me.DrawSelectionFrame(ImgG)
            Me.DrawSnapPositions(ImgG)
            Me.DrawBeatLine(ImgG)
            Me.DrawBlockViewImage(e.Graphics)
        Else
            If Not Me.DrawBlockViewImage(e.Graphics) Then
                _FirstImage_Block = True
                Me.pBlock_Paint(sender, e)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Blits the cached block view and draws the playback line on top at each paint, so playback
    ''' can move without a rebuild. Returns False only when no bitmap exists.
    ''' </summary>
    Private Function DrawBlockViewImage(ByVal gfx As Graphics)
        If (Me._Image_Block Is Nothing) Then Return False
        '-- Draw Buffer Image
        gfx.DrawImageUnscaled(Me._Image_Block, 0, 0)
        'Draw Static Datas
        DrawSongpositionMarkerInBlocks(gfx)
        Return True
    End Function

    Private Sub DrawNowSequenceSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim sf As New StringFormat()
        sf.LineAlignment = StringAlignment.Center
        sf.Alignment = StringAlignment.Center
        Dim rt As New Rectangle(0, 0, pBlock.Width, pBlock.Height)
        Dim b As New SolidBrush(Color.FromArgb(50, 50, 50))
        e.Graphics.DrawString("To open a sequence:" & vbCrLf &
                     "- double click on a show item within the repository." & vbCrLf &
                     "- drag & drop a show item from the repository in the top line.", Globals.Fonts.BigFont,
                     b, rt, sf)
    End Sub

    ''' <summary>
    ''' Vertical grid lines at the same label step and start as the ruler, so the grid lines up with
    ''' the ruler labels. The span uses TimeWidth where the ruler uses its own width in seconds.
    ''' </summary>
    Private Sub DrawTimeLine_Block(ByVal gfx As Graphics)
        Dim fHours As Double = 1
        Dim fMinutes As Double = 0.1
        Me.TimeSlices_Ruler(fHours, fMinutes)

        Dim from = (Int(Me.TimeLeft / fHours) * fHours) - fHours
        Dim [to] = (from + Me.TimeWidth) + (fHours * 2)

        Dim v_pen As New Pen(New Drawing.SolidBrush(Color.FromArgb(35, 35, 35)))
        For pos As Double = from To [to] Step fHours
            Dim px As Integer = Me.TimeToPixel(pos - Me.TimeLeft)
            gfx.DrawLine(v_pen, New Drawing.Point(px, 0), New Drawing.Point(px, pBlock.Height))
        Next
        v_pen.Dispose()
    End Sub

    ''' <summary>
    ''' Uses the same row layout as DrawTrack so block rows line up with track rows. SumTrackHeight
    ''' measures the locked band, the scrolled rows are drawn clipped below it, and the locked rows
    ''' are drawn last without a clip so they cover anything scrolled beneath them.
    ''' </summary>
    Private Sub DrawStaticBlocks(ByVal gfx As Graphics)
        _FirstImage_Block = False
        gfx.SmoothingMode = Drawing2D.SmoothingMode.Default
        '-- Draw Blocks
        '-- Create Clipping Region for Track
        'Draw Locked Tracks on Top
        Dim Top As Integer = 0
        For Each Track As TBaseTrack In Me.Tracks
            If Track.LockOnTop Then Me.SumTrackHeight(Track, Top)
        Next
        'Set ClippingRgion to all tracks
        Dim LockedTracksRect As New Rectangle(0, Top, pBlock.Width, pBlock.Height - Top)
        gfx.SetClip(LockedTracksRect)
        'Draw All Tracks
        Top = Top + (VScrollBar1.Value * -1) 'Scroller
        For Each Track As TBaseTrack In Me.Tracks
            If Not Track.LockOnTop Then Me.DrawBlocks(gfx, Track, Top)
        Next
        gfx.ResetClip()
        'Draw LockedTracks
        Top = 0
        For Each Track As TBaseTrack In Me.Tracks
            If Track.LockOnTop Then Me.DrawBlocks(gfx, Track, Top)
        Next
        'Create ScrollBarValues
        Dim ScrollValue As Integer = TimeToPixel(Sequence.SequenceLenght)
        ' Example: with 800 px showing 20 s (40 px/s), a 120 s sequence is 4800 px; minus 900 this
        ' gives 3900 px, or 97.5 s, stored as 98. This replaces the Maximum that UpdateTimeLine
        ' set to the full length.
        ScrollValue = ScrollValue - (pBlock.Width + 100)
        If ScrollValue < 0 Then ScrollValue = 0
        ' The scrollbar counts in seconds, so the pixel count is converted back to time.
        Me.HScrollBar1.Maximum = CInt(PixelToTime(ScrollValue))
        'Draw EndOf Sequence
        Me.DrawEndOfSequence(gfx)
    End Sub

    ''' <summary>
    ''' Must run after DrawStaticBlocks, because it reads each parent track's _BlockArea set during
    ''' this paint. The rectangle is computed fresh and only horizontal culling is applied; the row
    ''' position comes from the parent track.
    ''' </summary>
    Private Sub DrawGhostBlocks(ByVal gfx As Graphics)
        For Each Block As TBaseBlock In GhostBlocks
            Dim tempTrack As TBaseTrack = Block.ParentTrack
            Dim blockLeft = TimeToPixel(Block.StartTime - TimeLeft)
            Dim blockTop = tempTrack._BlockArea.Top
            Dim blockWidth = TimeToPixel(Block.LengthTime)
            Dim blockHeight = tempTrack._BlockArea.Height
            Block.DrawingRectangle = New Rectangle(blockLeft, blockTop, blockWidth, blockHeight)
            Dim v_draw As Boolean = True
            If Block.DrawingRectangle.Right < 0 Then v_draw = False
            If Block.DrawingRectangle.Left > pBlock.Width Then v_draw = False
            If v_draw Then
                Block.PaintAsGhost(gfx)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Adds the zoomed height of a row and, if expanded, of all its children, recursively. It
    ''' matches how DrawBlocks advances Top, so the locked band ends exactly where the first
    ''' scrolled row is drawn.
    ''' </summary>
    Private Sub SumTrackHeight(ByVal Track As TBaseTrack, ByRef Top As Integer)
        Top += (Track.Height * Me.TrackZoomFactor)
        If Track.Expandet Then
            For Each TopTrack As TBaseTrack In Track.ChildTracks
                SumTrackHeight(TopTrack, Top)
            Next
        End If
    End Sub

    Private Sub DrawBlocks(ByVal gfx As Graphics, ByVal Track As TBaseTrack, ByRef Top As Integer)
        '  1 Init Vars
        Track.lstSelectedVisibleBlocks.Clear()
        ' _BlockArea is the pixel rectangle of this row's blocks, read later by DrawGhostBlocks in
        ' the same paint.
        Dim BlocksArea As New Rectangle(0, Top, pBlock.Width, Int((Track.Height * Me.TrackZoomFactor)))
        Track._BlockArea = BlocksArea
        '  2 Check if Track >= visible Area
        Dim bDraw As Boolean = True
        ' The above-the-view test uses the unzoomed Track.Height, while Top advances by the zoomed
        ' height.
        If Top > pBlock.Height Then bDraw = False
        If Top + Track.Height < 0 Then bDraw = False
        '  3 If Tru Paint
        If bDraw Then
            Track.PaintBlocks(gfx, New TTimeLineInformation(Me.TimeLeft, Me.TimeWidth, Me.pBlock.Size))
        End If
        '  4 Paint Selected Blocks
        For Each BlockPixel In Track.lstSelectedVisibleBlocks
            Dim LineLeft As Integer = BlockPixel.DrawingRectangle.Left
            Dim LineRight As Integer = BlockPixel.DrawingRectangle.Right
            gfx.DrawLine(New Pen(Color.FromArgb(0, 40, 60)), LineLeft, 0, LineLeft, pBlock.Height)
            gfx.DrawLine(New Pen(Color.FromArgb(0, 40, 60)), LineRight, 0, LineRight, pBlock.Height)
        Next
        '  5 Paint Track Separator Line
        If Globals.GlobalSettings.setting_Sequencer.GroupTrackNameInTimeline AndAlso (TypeOf Track Is V3D.TTrack_Owner Or TypeOf Track Is V3D.TTrack_MasterChase) Then
            Dim f As New StringFormat
            Dim b As New Drawing.SolidBrush(Color.FromArgb(128, 128, 128))
            Dim bg As New Drawing.SolidBrush(Color.FromArgb(40, 40, 40))
            f.LineAlignment = StringAlignment.Center
            f.Alignment = StringAlignment.Center
            gfx.FillRectangle(bg, BlocksArea)
            gfx.DrawString(Track.Name, Me.Font, b, BlocksArea, f)
        End If
        '  4 Add Height to next Top
        Top += (Track.Height * Me.TrackZoomFactor)
        '  5 Draw NameBar Background
        If Track.Expandet And Track.ChildTracks.Count > 0 Then
            ' Children inherit LockOnTop from their parent before they are drawn, so an expanded
            ' locked group is drawn with the locked rows. The assignment changes the child tracks
            ' themselves, not just this paint. With the group-name setting on, an outline is then
            ' drawn around the parent and all its children.
            Dim startpos As Integer = Top - (Track.Height * Me.TrackZoomFactor)
            For Each ChildTrack As TBaseTrack In Track.Tracks
                ChildTrack.LockOnTop = Track.LockOnTop
                DrawBlocks(gfx, ChildTrack, Top)
            Next
            If Globals.GlobalSettings.setting_Sequencer.GroupTrackNameInTimeline Then
                Dim endpos As Integer = Top
                Dim r As New Rectangle(0, startpos, pBlock.Width, endpos - startpos)
                Dim backBrush As New Pen(Drawing.Color.FromArgb(50, 50, 50))
                gfx.DrawRectangle(backBrush, r)
            End If
        End If
        '  5 Draw Track Separator Line
        Dim trackSeparatorBrush As New SolidBrush(Color.FromArgb(20, 20, 20))
        Dim trackSeparatorPen As New System.Drawing.Pen(trackSeparatorBrush, 2)
        gfx.DrawLine(trackSeparatorPen, New Drawing.Point(BlocksArea.X, BlocksArea.Bottom), New Drawing.Point(BlocksArea.Right, BlocksArea.Bottom))
    End Sub

    Private Sub DrawSelectionFrame(ByVal gfx As Graphics)
        '-- Draw Selection Rect
        If Me._SelectionRect.IsEmpty Then Return
        ' _SelectionRect is in pBlock pixels and is recomputed by SelectionFrame_UpdatePoint2; an
        ' empty rectangle means no frame is shown.
        Dim fillBrush As New Drawing.SolidBrush(Color.FromArgb(150, SystemColors.Highlight))
        gfx.FillRectangle(fillBrush, _SelectionRect)
    End Sub

    Private Sub DrawSnapPositions(ByVal gfx As Graphics)
        ' SnapPositions holds absolute times in seconds; each is drawn as a full-height line.
        ' pBlock_MouseUp clears the list.
        For Each pos As Double In SnapPositions
            Dim x = Me.TimeToPixel(pos - TimeLeft)
            gfx.DrawLine(SystemPens.HotTrack, x, 0, x, pBlock.Height)
        Next
    End Sub

    ''' <summary>
    ''' One beat is 60 / BPM seconds; at 120 BPM that is 0.5 s. When beats are closer than 10 px the
    ''' spacing is widened 2, 5 or 10 times, and below 1 px no lines are drawn. Example: 800 px for
    ''' 200 s is 4 px/s, so 0.5 s is 2 px; that is under 5, so lines fall every 2.5 s.
    ''' </summary>
    Private Sub DrawBeatLine(ByVal gfx As Drawing.Graphics)
        If Not Sequence.BeatLine_Visible Then Return
        If Sequence.BeatLine_BeatsPerMinute <= 0 Then Return
        Dim timePerBeat = 60 / Sequence.BeatLine_BeatsPerMinute
        Dim mainTickPen As New Pen(Color.FromArgb(0, 46, 60))
        Dim mainTackPen As New Pen(Color.FromArgb(0, 66, 80))
        Dim pixelPerBeat = TimeToPixel(timePerBeat)
        If pixelPerBeat < 1 Then
            timePerBeat = 0
        ElseIf pixelPerBeat < 2 Then
            timePerBeat = timePerBeat * 10
        ElseIf pixelPerBeat < 5 Then
            timePerBeat = timePerBeat * 5
        ElseIf pixelPerBeat < 10 Then
            timePerBeat = timePerBeat * 2
        End If
        If timePerBeat <= 0 Then Return


        ' draw tickmarks for resolution
        For timeBeat As Double = Sequence.BeatLine_StartTimeOffset To Sequence.SequenceLenght Step timePerBeat / Sequence.BeatLine_Tackt
            ' Subdivision lines every timePerBeat / BeatLine_Tackt seconds, from the start offset
            ' to the sequence end. Only those landing inside the view are drawn.
            Dim pix = TimeToPixel(timeBeat - TimeLeft)
            ' drawing the lines
            If pix >= 0 And pix <= pBlock.Width Then
                gfx.DrawLine(mainTickPen, pix, 0, pix, pBlock.Height)
            End If
        Next


        ' draw tackmarks
        For timeBeat As Double = Sequence.BeatLine_StartTimeOffset To Sequence.SequenceLenght Step timePerBeat
            ' Beat lines in a brighter pen, drawn after the subdivisions so they stay visible
            ' where both fall on the same pixel.
            Dim pix = TimeToPixel(timeBeat - TimeLeft)
            ' drawing the lines
            If pix >= 0 And pix <= pBlock.Width Then
                gfx.DrawLine(mainTackPen, pix, 0, pix, pBlock.Height)
            End If
        Next
    End Sub
#End Region

    ''' <summary>
    ''' Remembers the row under the press in LastTrack. Later moves with a button held, and the
    ''' release, go to that row even when the mouse has moved to another row. Presses on rows with
    ''' TrackIsLocked set are ignored. pTrack.Invalidate only re-blits its cached bitmap.
    ''' </summary>
    Private Sub pBlock_MouseDown(sender As Object, e As MouseEventArgs) Handles pBlock.MouseDown
        Dim Block As TBaseBlock = Me.GetBlockAtPoint(e.Location)
        Dim Track As TBaseTrack = Me.GetTrackAtPoint(e.Location)
        LastTrack = Track
        LastMovePoint = e.Location
        If Track IsNot Nothing Then
            If Track.TrackIsLocked Then Return
        End If
        If Block IsNot Nothing Then Block.OnMouseDown(sender, e)
        If Track IsNot Nothing Then Track.OnBlockMouseDown(sender, e, New TTimeLineInformation(Me.TimeLeft, Me.TimeWidth, Me.pBlock.Size))
        RaiseEvent OnBlockView_MouseDown(sender, e)
        pTrack.Invalidate()
    End Sub

    ''' <summary>
    ''' The mouse time is snapped to the frame grid for the ruler cursor line. With no button held,
    ''' the row under the mouse gets the move unless it is locked. With a button held, the row under
    ''' the press gets it, and the ruler and block bitmaps are rebuilt so dragged blocks and their
    ''' ruler times follow.
    ''' </summary>
    Private Sub pBlock_MouseMove(sender As Object, e As MouseEventArgs) Handles pBlock.MouseMove
        Dim Block As TBaseBlock = Me.GetBlockAtPoint(e.Location)
        Dim Track As TBaseTrack = Me.GetTrackAtPoint(e.Location)
        LastMovePoint = e.Location
        _MousePositionTime = Me.GetClosestQuantizePosition(PixelToTime(e.X) + TimeLeft)
        If Track IsNot Nothing Then
            If Track.TrackIsLocked Then Return
        End If
        If Block IsNot Nothing Then Block.OnMouseMove(sender, e)
        If e.Button = 0 Then
            If Track IsNot Nothing Then
                If Track.Locked Then Return
                Track.OnBlockMouseMove(sender, e, New TTimeLineInformation(Me.TimeLeft, Me.TimeWidth, Me.pBlock.Size))
            End If
        Else
            If LastTrack IsNot Nothing Then
                LastTrack.OnBlockMouseMove(sender, e, New TTimeLineInformation(Me.TimeLeft, Me.TimeWidth, Me.pBlock.Size))
                Me.UpdateTimeLine(TimeLineViewTypes.RulerView Or TimeLineViewTypes.BlockView)
            End If
        End If

        RaiseEvent OnBlockView_MouseMove(sender, e)
        ' While a button is held outside the panel, Timer1 scrolls the view. Moving back inside
        ' stops it.
        If (e.Button = Windows.Forms.MouseButtons.Left) Or (e.Button = Windows.Forms.MouseButtons.Right) Then
            If (Not pBlock.ClientRectangle.Contains(e.Location)) Then
                Me.Timer1.Enabled = True
            Else
                Me.Timer1.Enabled = False
            End If
        End If

        pRuler.Invalidate() 're-paint need for dyn. time display
        Me.UpdateTrackMarker()
    End Sub

    ''' <summary>
    ''' Stops auto-scroll and sends the release to the row under the press. It then rounds every
    ''' block in the sequence to the frame grid, re-sorts blocks on visible rows, clears the snap
    ''' lines and rebuilds all three views, so an edit in progress is committed on release.
    ''' </summary>
    Private Sub pBlock_MouseUp(sender As Object, e As MouseEventArgs) Handles pBlock.MouseUp
        Me.Timer1.Enabled = False
        If LastTrack IsNot Nothing Then
            If LastTrack.TrackIsLocked Then Return
        End If
        LastMovePoint = e.Location
        Dim Block As TBaseBlock = Me.GetBlockAtPoint(e.Location)
        If Block IsNot Nothing Then Block.OnMouseUp(sender, e)
        If LastTrack IsNot Nothing Then LastTrack.OnBlockMouseUp(sender, e, New TTimeLineInformation(Me.TimeLeft, Me.TimeWidth, Me.pBlock.Size))
        RaiseEvent OnBlockView_MouseUp(sender, e)

        lstSelectedBlocks = Me.GetSelectedBlocks
        Me.SetBlockToTimeResolution()
        Me.SortBlocks()

        SnapPositions.Clear()

        Me.UpdateTimeLine(TimeLineViewTypes.TrackView Or TimeLineViewTypes.BlockView Or TimeLineViewTypes.RulerView)
        Me.HScrollBar1.StartUpdate(Sequence)
    End Sub

    Private Sub pBlock_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles pBlock.MouseDoubleClick
        Dim Track As TBaseTrack = Me.GetTrackAtPoint(e.Location)
        If Track IsNot Nothing Then
            Track.OnBlockMouseDoubleClick(sender, e, New TTimeLineInformation(Me.TimeLeft, Me.TimeWidth, Me.pBlock.Size))
        End If
        Me.UpdateTimeLine(TimeLineViewTypes.All)
    End Sub

    Private Sub pBlock_MouseWheel(sender As Object, e As MouseEventArgs) Handles pBlock.MouseWheel
        If My.Computer.Keyboard.CtrlKeyDown Then
            '-- Scroll TimeLeft
            Dim d0 As Double = 0
            ' Ctrl+wheel scrolls by one fortieth of the visible span per event, whatever the delta
            ' size; wheel up moves left. Example: a 20 s span moves 0.5 s, clamped to the
            ' scrollbar range.
            d0 = Me.TimeWidth / 40
            If e.Delta > 0 Then d0 *= -1
            Dim d1 As Double = Me.HScrollBar1.Value + d0
            If d1 < 0 Then d1 = 0
            If d1 > Me.HScrollBar1.Maximum Then d1 = Me.HScrollBar1.Maximum
            Me.HScrollBar1.Value = d1
            Me.HScrollBar1_Scroll(HScrollBar1, Nothing)
            Return
        End If
        If My.Computer.Keyboard.ShiftKeyDown Then
            '-- Zoom Track View
            Dim d0 As Single = 0.1
            ' Shift+wheel changes row zoom by 0.1; wheel up makes rows smaller. The result is kept
            ' in the Trackslider range.
            If e.Delta > 0 Then d0 *= -1

            Dim f As Single = Me.TrackZoomFactor
            f = f + d0
            If f < Trackslider_Min Then f = Trackslider_Min
            If f > Trackslider_Max Then f = Trackslider_Max
            Me.TrackZoomFactor = f
            Me.VScrollBar1_Scroll(VScrollBar1, Nothing)
            Return
        End If
        If My.Computer.Keyboard.AltKeyDown Then
            '-- Zoom Timeline 
            Dim twidth As Double = Me.TimeWidth
            ' Alt+wheel zooms time by 10%, with wheel up zooming in, while keeping the time under
            ' the mouse fixed. Example: TimeLeft 100, span 20, mouse halfway across, wheel down:
            ' span 22, offset 2 × 0.5 = 1, TimeLeft 99, and the time under the mouse stays 110.
            Dim newLeft As Double = Me.TimeLeft
            Dim oldwidth As Double = twidth
            If e.Delta > 0 Then
                twidth = twidth - (twidth / 10)
            Else
                twidth = twidth + (twidth / 10)
            End If
            Dim newwidth As Double = twidth
            Dim zoomoffset As Double = newwidth - oldwidth
            ' When the span hits the 1 s or 24 h limit, the offset is zeroed, so the left edge
            ' does not shift while the span stays pinned.
            If (twidth < 1) Then twidth = 1 : zoomoffset = 0 : newwidth = twidth
            If twidth > 3600 * 24 Then twidth = 24 * 3600 : zoomoffset = 0 : newwidth = twidth ' set max timewidth to 24hr                        
            Dim px As Single = (1 / Me.pBlock.Width) * e.X
            Dim pos As Double = zoomoffset * px
            newLeft = newLeft - pos
            If (newLeft < 0) Then newLeft = 0
            Me.TimeLeft = newLeft
            Me.TimeWidth = newwidth
            Me.TimeZoomFactor = 0.05F * Me.TimeWidth 'Range from 1(beginning) = 0.05, Default(200s) = 10, Max(17min) = 200
            Me.SizeSlider1.Value = Me.TimeZoomFactor
            Me.SizeSlider1.Invalidate()
            Me.UpdateTimeLine(TimeLineViewTypes.BlockView Or TimeLineViewTypes.RulerView)
            Me.HScrollBar1.pDraw.Invalidate()
            Return
        End If
        ' A plain wheel scrolls rows by 10 px per event; wheel up moves toward the top.
        Dim stepPx As Integer = 10
        If e.Delta > 0 Then stepPx = stepPx * -1
        Dim Top As Integer = VScrollBar1.Value + stepPx
        If Top < 0 Then Top = 0
        If Top > VScrollBar1.Maximum Then Top = VScrollBar1.Maximum
        VScrollBar1.Value = Top
        Me.VScrollBar1_Scroll(VScrollBar1, Nothing)

    End Sub

    Private Sub pBlock_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs) Handles pBlock.DragEnter
        Dim pDrop As System.Drawing.Point = pBlock.PointToClient(New System.Drawing.Point(e.X, e.Y))
        Dim raiseEvent2 As New DragEventArgs(e.Data, e.KeyState, pDrop.X, pDrop.Y, e.AllowedEffect, e.Effect)
        RaiseEvent OnBlockView_DragEnter(sender, raiseEvent2)
        e.Effect = raiseEvent2.Effect
    End Sub

    Private Sub pBlock_DragOver(ByVal sender As Object, ByVal e As DragEventArgs) Handles pBlock.DragOver
        Dim pDrop As System.Drawing.Point = pBlock.PointToClient(New System.Drawing.Point(e.X, e.Y))
        ' Stores the drag position in panel coordinates for row highlighting before forwarding a
        ' converted copy of the arguments.
        LastMovePoint = pDrop
        Dim raiseEvent2 As New DragEventArgs(e.Data, e.KeyState, pDrop.X, pDrop.Y, e.AllowedEffect, e.Effect)
        RaiseEvent OnBlockView_DragOver(sender, raiseEvent2)
        e.Effect = raiseEvent2.Effect
    End Sub

    Private Sub pBlock_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pBlock.DragLeave
        RaiseEvent OnBlockView_DragLeave(sender, e)
    End Sub

    Private Sub pBlock_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles pBlock.DragDrop
        Dim pDrop As System.Drawing.Point = pBlock.PointToClient(New System.Drawing.Point(e.X, e.Y))
        LastMovePoint = pDrop
        Dim raiseEvent2 As New DragEventArgs(e.Data, e.KeyState, pDrop.X, pDrop.Y, e.AllowedEffect, e.Effect)
        RaiseEvent OnBlockView_DragDrop(sender, raiseEvent2)
        e.Effect = raiseEvent2.Effect
    End Sub

    Private Sub pBlock_Resize(sender As Object, e As System.EventArgs) Handles pBlock.Resize
        ' The cached bitmaps are sized to the panel when they are built, so any size change must
        ' rebuild all three.
        Me.UpdateTimeLine(TimeLineViewTypes.All)
    End Sub

    Private Sub pBlock_SizeChanged(sender As Object, e As System.EventArgs) Handles pBlock.SizeChanged
        Me.UpdateTimeLine(TimeLineViewTypes.All)
    End Sub

#Region "HScrollbar"
    ''' <summary>
    ''' Vertical scrolling moves rows in both the track list and the block view; the ruler does not
    ''' change.
    ''' </summary>
    Private Sub VScrollBar1_Scroll(sender As Object, e As ScrollEventArgs) Handles VScrollBar1.Scroll
        Me.UpdateTimeLine(TimeLineViewTypes.TrackView Or TimeLineViewTypes.BlockView)
    End Sub

    Private Sub HScrollBar1_Scroll(sender As Object, e As ScrollEventArgs) Handles HScrollBar1.Scroll
        ' The scrollbar works in seconds, so its value becomes the new left edge directly.
        Me.TimeLeft = HScrollBar1.Value
        Me.UpdateTimeLine(TimeLineViewTypes.RulerView Or TimeLineViewTypes.BlockView)
        Me.HScrollBar1.pDraw.Invalidate()
    End Sub
#End Region

#Region "Block Selection "
    ''' <summary>
    ''' Stores the frame anchor as an absolute time and as a Y that includes the scroll offset. The
    ''' anchor then stays on the same content while auto-scroll moves the view.
    ''' </summary>
    Public Sub SelectionFrame_SetPoint1(ByVal PointMouseDown As System.Drawing.Point)
        Me._SelectionTime1 = PixelToTime(PointMouseDown.X) + Me.TimeLeft
        Me._SelectionY1 = PointMouseDown.Y + Me.VScrollBar1.Value
    End Sub

    Public Sub SelectionFrame_SetPoint2(ByVal PointMouseMove As System.Drawing.Point)
        Me._SelectionMovePoint = PointMouseMove
        Me.SelectionFrame_UpdatePoint2()
    End Sub

    ''' <summary>
    ''' Turns the time-and-content anchor back into pixels with the current TimeLeft and scroll
    ''' value, takes the moving corner in pixels as given, and sorts both axes. Example: an anchor
    ''' stored at y 100 with scroll 0 is drawn at y 70 after scrolling down 30 px.
    ''' </summary>
    Private Sub SelectionFrame_UpdatePoint2()
        '-- Calc Time Only Values
        Me._SelectionTime2 = PixelToTime(Me._SelectionMovePoint.X) + Me.TimeLeft
        '-- Calc Pixel Values
        Me._SelectionY2 = Me._SelectionMovePoint.Y
        Dim v_iy0 As Integer = Me._SelectionY1 - Me.VScrollBar1.Value
        Dim v_iy1 As Integer = Me._SelectionY2
        If v_iy0 > v_iy1 Then
            v_iy0 = Me._SelectionY2
            v_iy1 = Me._SelectionY1 - Me.VScrollBar1.Value
        End If
        Dim v_ix0 As Integer = Me.TimeToPixel(Me._SelectionTime1 - Me.TimeLeft)
        Dim v_ix1 As Integer = Me.TimeToPixel(Me._SelectionTime2 - Me.TimeLeft)
        If v_ix0 > v_ix1 Then
            Dim v_tmp As Integer = v_ix0
            v_ix0 = v_ix1
            v_ix1 = v_tmp
        End If
        Me._SelectionRect = New Rectangle(v_ix0, v_iy0, v_ix1 - v_ix0, v_iy1 - v_iy0)
    End Sub

    Public Sub SelectionFrame_Reset()
        Me._SelectionRect = New Rectangle
    End Sub

    ''' <summary>
    ''' Runs while a button is held outside pBlock. It first stretches the frame toward the moving
    ''' corner, then scrolls by the time of 10 px horizontally and 10 px vertically. Example: 800 px
    ''' for 20 s gives 0.25 s per tick. After scrolling down it returns, since the pointer cannot
    ''' also be above the panel.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        If Not Me._SelectionRect.IsEmpty Then
            Me.SelectionFrame_UpdatePoint2()
        End If
        Const t As Integer = 10
        '-- Scoll Canvaswidth to left or Rigth if Box Hits Border                    
        Dim p As System.Drawing.Point = Me.pBlock.PointToClient(System.Windows.Forms.Control.MousePosition)
        If (p.X > Me.pBlock.Width) Then
            Dim pos As Double = Me.HScrollBar1.Value
            pos = pos + PixelToTime(t)
            If pos > Me.HScrollBar1.Maximum Then pos = Me.HScrollBar1.Maximum
            Me.HScrollBar1.Value = pos
            Me.HScrollBar1_Scroll(Me.HScrollBar1, Nothing)
        ElseIf (p.X < 0) Then
            Dim pos As Double = Me.HScrollBar1.Value
            pos = pos - PixelToTime(t)
            If pos < 0 Then pos = 0
            Me.HScrollBar1.Value = pos
            Me.HScrollBar1_Scroll(Me.HScrollBar1, Nothing)
        End If
        '-- Scoll Canvasheight to top or bottom if Box Hits Border        
        If (p.Y > Me.pBlock.Height) Then
            Dim pos As Integer = Me.VScrollBar1.Value
            pos = pos + t
            If pos > Me.VScrollBar1.Maximum Then pos = Me.VScrollBar1.Maximum
            Me.VScrollBar1.Value = pos
            Me.VScrollBar1_Scroll(Me.VScrollBar1, Nothing)
            Return
        End If
        If (p.Y < 0) Then
            Dim pos As Integer = Me.VScrollBar1.Value
            pos = pos - t
            If pos < 0 Then pos = 0
            Me.VScrollBar1.Value = pos
            Me.VScrollBar1_Scroll(Me.VScrollBar1, Nothing)
        End If
    End Sub
#End Region

#Region "Draw EventsView Overview Scrollbar"
    Public Sub StartUpdate(seq As V3D.TSequence)
        HScrollBar1.StartUpdate(seq)
    End Sub
#End Region

#Region "Draw Parts"
    Private Function TimeToTimeCodeString(ByVal Time As Double) As String
        Return New Globals.TTimeCode(Time, Me._Resolution).ToString
    End Function

    ''' <summary>
    ''' All has its own bit, so it is expanded to the three view flags before testing. Each selected
    ''' view gets its bitmap marked stale and is then invalidated. Example: RulerView Or BlockView
    ''' (6) rebuilds the ruler and blocks but not the track list. All combined with another flag is
    ''' not equal to All and is not expanded.
    ''' </summary>
    Public Sub UpdateTimeLine(Optional ByVal Type As TimeLineViewTypes = TimeLineViewTypes.All)
        If (Type = TimeLineViewTypes.All) Then
            Type = TimeLineViewTypes.BlockView Or TimeLineViewTypes.TrackView Or TimeLineViewTypes.RulerView
        End If
        If (Type And TimeLineViewTypes.BlockView) = TimeLineViewTypes.BlockView Then
            Me._FirstImage_Block = True
        End If
        If (Type And TimeLineViewTypes.TrackView) = TimeLineViewTypes.TrackView Then
            Me._FirstImage_Track = True
        End If
        If (Type And TimeLineViewTypes.RulerView) = TimeLineViewTypes.RulerView Then
            Me._FirstImage = True
        End If
        If (Type And TimeLineViewTypes.BlockView) = TimeLineViewTypes.BlockView Then
            ' For the block view, the scrollbar range is reset to the full sequence length and the
            ' visible span. The next block paint replaces Maximum again in DrawStaticBlocks.
            If Sequence IsNot Nothing Then
                Me.HScrollBar1.Maximum = CInt(Sequence.SequenceLenght)
                Me.HScrollBar1.ViewWidth = Me.TimeWidth
            End If
        End If
        Me.RefreshTimeLine(Type)
    End Sub
    ''' <summary>
    ''' Invalidates the selected panels without marking their bitmaps stale, so a call on its own
    ''' only redraws the live overlays. It also passes the session's VU levels and the snapped
    ''' playback time to the meter control.
    ''' </summary>
    Public Sub RefreshTimeLine(ByVal Type As TimeLineViewTypes)
        If (Type = TimeLineViewTypes.All) Then
            Type = TimeLineViewTypes.BlockView Or TimeLineViewTypes.TrackView Or TimeLineViewTypes.RulerView
        End If
        If (Type And TimeLineViewTypes.RulerView) = TimeLineViewTypes.RulerView Then
            Me.pRuler.Invalidate()
        End If
        If (Type And TimeLineViewTypes.BlockView) = TimeLineViewTypes.BlockView Then
            Me.pBlock.Invalidate()
            Me.HScrollBar1.pDraw.Invalidate()
        End If
        If (Type And TimeLineViewTypes.TrackView) = TimeLineViewTypes.TrackView Then
            Me.pTrack.Invalidate()
        End If

        '-- VU Meter and Time
        If Core.Session IsNot Nothing Then

            ' Left and right levels are read from the session project and are only passed on when
            ' a sequence is bound.
            Dim v_links As Single = 0
            Dim v_rechts As Single = 0
            CType(Core.Session.Project, TBaseProject).FadeMath.GetVUMeterLevels(v_links, v_rechts)

            If Sequence IsNot Nothing Then
                Me.VuMeterControl1.SetPositionInfo(New Globals.TTimeCode(Me.Sequence.GetSongPositionQuantize, Me.Resolution), v_links, v_rechts)
            End If

        End If
    End Sub
#End Region
#Region "Get Tracks and Blocks"
    ''' <summary>
    ''' Collects the selection from each top-level track into a new list, so callers can change
    ''' tracks while looping over the result. Empty without a sequence.
    ''' </summary>
    Public Function GetSelectedTracks() As List(Of TBaseTrack)
        Dim v_lst As New List(Of TBaseTrack)
        If Sequence Is Nothing Then Return v_lst
        For Each Track As TBaseTrack In Sequence.TracksInHirachy
            v_lst.AddRange(Track.GetSelectedTracks)
        Next
        Return v_lst
    End Function

    Public Function GetSelectedBlocks() As List(Of TBaseBlock)
        Dim v_lst As New List(Of TBaseBlock)
        If Sequence Is Nothing Then Return v_lst
        For Each Track As TBaseTrack In Sequence.TracksInHirachy
            v_lst.AddRange(Track.GetSelectedBlocks(True))
        Next
        Return v_lst
    End Function


    Public Function GetAllBlocks() As List(Of TBaseBlock)
        Dim v_lst As New List(Of TBaseBlock)
        If Sequence Is Nothing Then Return v_lst
        For Each Track As TBaseTrack In Sequence.TracksInHirachy
            v_lst.AddRange(Track.GetAllBlocks(True))
        Next
        Return v_lst
    End Function

    ''' <summary>
    ''' Goes through the visible rows and keeps blocks whose last painted rectangle overlaps pBlock
    ''' horizontally. It relies on DrawingRectangle from the most recent paint.
    ''' </summary>
    Public Function GetAllVisibleBlocks() As List(Of TBaseBlock)
        Dim v_lst As New List(Of TBaseBlock)
        For Each Track As TBaseTrack In GetAllVisibleTracks()
            For Each Block As TBaseBlock In Track.Blocks
                Dim v_draw As Boolean = True
                If Block.DrawingRectangle.Right < 0 Then v_draw = False
                If Block.DrawingRectangle.Left > pBlock.Width Then v_draw = False
                If v_draw Then v_lst.Add(Block)
            Next
        Next
        Return v_lst
    End Function

    ''' <summary>
    ''' Keeps tracks whose last row rectangle overlaps pBlock vertically and whose direct parent, if
    ''' any, is expanded. Rectangles left over from an earlier paint still count.
    ''' </summary>
    Public Function GetAllVisibleTracks() As List(Of TBaseTrack)
        Dim v_lst As New List(Of TBaseTrack)
        If Me.Sequence Is Nothing Then Return v_lst
        Dim LstAllTracks = Me.Sequence.GetAllTracks
        For Each Track As TBaseTrack In LstAllTracks
            If Track.DrawingRectangle.Bottom > 0 And Track.DrawingRectangle.Top < pBlock.Height Then
                Dim v_add As Boolean = True
                If Track.ParentTrack IsNot Nothing Then
                    If Track.ParentTrack.Expandet = False Then
                        v_add = False
                    End If
                End If
                If v_add Then v_lst.Add(Track)
            End If
        Next
        Return v_lst
    End Function

    ''' <summary>
    ''' Records each deletion with the undo manager before removing the block from its track and
    ''' disposing it. The loop runs over a separate list, so removal does not disturb it. No redraw
    ''' happens here; callers must call UpdateTimeLine.
    ''' </summary>
    Public Sub DeleteSelectedBlocks()
        For Each Block In GetSelectedBlocks()
            Rentelin.Shared.UndoRedo.UndoManager.DeleteObject(Block.ParentTrack.Blocks, Block)

            Block.ParentTrack.Blocks.Remove(Block)
            Block.Dispose()
        Next
    End Sub

    Public Sub DeSelectAllBlocks()
        For Each Block In GetSelectedBlocks()
            Block.Selected = False
        Next
    End Sub

#End Region

#Region "Selection"

    ''' <summary>
    ''' Selection frame in pBlock pixels; an empty rectangle means no frame is active.
    ''' </summary>
    Private _SelectionRect As System.Drawing.Rectangle

    Public Function SelectionRectExist() As Boolean
        Return Not Me._SelectionRect.IsEmpty
    End Function

    ''' <summary>
    ''' Runs as one undo action. Without Shift or Ctrl the old selection is replaced; with either
    ''' key blocks are added to it. Only rows in lstDrawTracks_BlockView, the rows on screen, are
    ''' considered.
    ''' </summary>
    Public Sub SelectFromRect()
        Rentelin.Shared.UndoRedo.UndoManager.BeginAction("Selection")

        If Not My.Computer.Keyboard.ShiftKeyDown And Not My.Computer.Keyboard.CtrlKeyDown Then
            Me.DeSelectAllBlocks()
        End If
        Dim timeFrom As Double = Me.PixelToTime(Me._SelectionRect.Left) + Me.TimeLeft
        Dim timeTo As Double = Me.PixelToTime(Me._SelectionRect.Right) + Me.TimeLeft
        'Select all Blocks that crossing the Bottom Line of the Box
        Dim SelectedTracks As New List(Of TBaseTrack)
        ' A row is taken when its vertical midpoint falls in the frame. Example: a row at y 40
        ' with height 30 has its midpoint at 55. In that row a block is selected when its start or
        ' its end lies in the frame's time span, so a block covering the whole span at both sides
        ' is not selected.
        For Each Track As V3D.TBaseTrack In Me.lstDrawTracks_BlockView
            Dim MirrorPosition As Integer = CInt(Track.DrawingRectangle.Y + (Track.DrawingRectangle.Height / 2))
            If MirrorPosition >= Me._SelectionRect.Top And MirrorPosition <= Me._SelectionRect.Bottom Then
                SelectedTracks.Add(Track)
                For Each Block As V3D.TBaseBlock In Track.Blocks
                    ' The old Selected value of every block in the row is recorded for undo,
                    ' including blocks that end up unchanged.
                    Rentelin.Shared.UndoRedo.UndoManager.BeforePropertyChange(Block, "Selected")
                    If Block.StartTime >= timeFrom And Block.StartTime <= timeTo Then Block.Selected = True
                    If Block.StartTime + Block.LengthTime >= timeFrom And Block.StartTime + Block.LengthTime <= timeTo Then Block.Selected = True
                Next
            End If
        Next
        Rentelin.Shared.UndoRedo.UndoManager.EndAction()
    End Sub
#End Region

#Region "Coordinates"
    ''' <summary>
    ''' Converts screen coordinates to pTrack client coordinates for outside code handling drag
    ''' positions.
    ''' </summary>
    Public Function TrackPointToClient(screenPoint As Point) As System.Drawing.Point
        Return Me.pTrack.PointToClient(screenPoint)
    End Function

    ''' <summary>
    ''' Compares only Y against the rows from the last track paint, so it works for both pTrack and
    ''' pBlock, which lay rows out the same way. Top and bottom are both inclusive. A Y on the
    ''' border between two rows therefore matches the earlier row in the list, and locked rows come
    ''' first.
    ''' </summary>
    Public Function GetTrackAtPoint(ByVal Location As System.Drawing.Point) As TBaseTrack
        If Me.lstDrawTracks_BlockView Is Nothing Then Return Nothing
        For Each Track As TBaseTrack In Me.lstDrawTracks_BlockView
            If (Location.Y >= Track.DrawingRectangle.Top) And (Location.Y <= Track.DrawingRectangle.Bottom) Then
                Return Track
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Finds the row by Y, then leaves the horizontal lookup to that track.
    ''' </summary>
    Public Function GetBlockAtPoint(ByVal Location As System.Drawing.Point) As TBaseBlock
        If Me.lstDrawTracks_BlockView Is Nothing Then Return Nothing
        Dim sender As TBaseTrack = Me.GetTrackAtPoint(Location)
        If (sender IsNot Nothing) Then
            Return sender.GetBlockAtPoint(Location)
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Passes the pixel for OnTime measured from time 0, with no TimeLeft taken off, at y 0.
    ''' </summary>
    Public Function GetBlockAtTime(ByVal Track As TBaseTrack, ByVal OnTime As Double) As TBaseBlock
        Dim PixelPosition As Integer = Me.TimeToPixel(OnTime)
        Return Track.GetBlockAtPoint(New Drawing.Point(PixelPosition, 0))
    End Function

#End Region

#Region " Calculate Quantiz, Pixel and Resolution"
    ''' <summary>
    ''' Rounds the start and length of every block in the sequence to the frame grid and records the
    ''' rounded start in Memo_StartTime. Example with a grid of 25 per second: 1.03 s becomes
    ''' Round(25.75) = 26 frames, which is 1.04 s.
    ''' </summary>
    Private Sub SetBlockToTimeResolution()
        For Each block As V3D.TBaseBlock In Me.GetAllBlocks()
            block.StartTime = GetClosestQuantizePosition(block.StartTime)
            block.Memo_StartTime = block.StartTime
            block.LengthTime = GetClosestQuantizePosition(block.LengthTime)
        Next
    End Sub
    ''' <summary>
    ''' Math.Round rounds halves to even, so a time exactly half a frame between two grid points
    ''' goes to the even frame.
    ''' </summary>
    Private Function GetClosestQuantizePosition(seconds As Double) As Double
        'round it off to the Resolultion
        'Basis 30
        Return Math.Round(seconds * Me._Resolution) / Me._Resolution
    End Function
    ''' <summary>
    ''' Sorts blocks only on rows currently visible; rows off screen keep their order until they are
    ''' visible at a later release.
    ''' </summary>
    Private Sub SortBlocks()
        For Each Track As TBaseTrack In Me.GetAllVisibleTracks()
            Track.SortBlocks()
        Next
    End Sub

    Public ReadOnly Property WidthBlockPixel As Integer
        Get
            Return pBlock.Width
        End Get
    End Property

    Private _Resolution As Globals.TimeCodeResolution = Globals.TimeCodeResolution.TC_30
    ''' <summary>
    ''' Setting the resolution rounds all blocks of the bound sequence to the new grid at once,
    ''' which is why the frame-rate change asks for confirmation first.
    ''' </summary>
    Public Property Resolution As Globals.TimeCodeResolution
        Get
            Return Me._Resolution
        End Get
        Set(value As Globals.TimeCodeResolution)
            Me._Resolution = value
            Me.SetBlockToTimeResolution()
        End Set
    End Property
    ''' <summary>
    ''' Shared by the ruler and the block bitmap. When the end falls before the right edge of the
    ''' block view, everything from the end pixel to the right edge is darkened. If the end is left
    ''' of the view, the pixel is negative and the shading covers the whole width.
    ''' </summary>
    Private Sub DrawEndOfSequence(gfx As Drawing.Graphics)
        If Sequence Is Nothing Then Return
        Dim EndOfSequence = Sequence.SequenceLenght

        'Draw From Last position to end of Seq. in gray
        If EndOfSequence < TimeLeft + PixelToTime(pBlock.Width) Then
            Dim pos As Integer = Me.TimeToPixel(EndOfSequence - TimeLeft)
            Dim r = New Rectangle(pos, 0, gfx.VisibleClipBounds.Width - pos, gfx.VisibleClipBounds.Height)
            Dim fillBrush As New Drawing.SolidBrush(Color.FromArgb(150, 0, 0, 0))
            gfx.FillRectangle(fillBrush, r)
        End If
    End Sub

    ''' <summary>
    ''' A two-pixel end line, dark then bright, from near the top to near the bottom. It is skipped
    ''' when off-screen.
    ''' </summary>
    Private Sub DrawEndOfBlock(gfx As Drawing.Graphics)
        If Sequence Is Nothing Then Return
        Dim pos As Integer = Me.TimeToPixel(Me.Sequence.SequenceLenght - Me.TimeLeft)
        If (pos < 0) Then Return
        If (pos > gfx.VisibleClipBounds.Width) Then Return
        gfx.DrawLine(New Drawing.Pen(Color.FromArgb(0, 80, 155)), New Point(pos - 1, 1), New Point(pos - 1, gfx.VisibleClipBounds.Height - 1.0!))
        gfx.DrawLine(New Drawing.Pen(Color.FromArgb(0, 180, 255)), New Point(pos, 1), New Point(pos, gfx.VisibleClipBounds.Height - 1.0!))
    End Sub

#End Region

#Region "Coordinates Converter"
    ''' <summary>
    ''' True when the mouse X is within 2 px of the sequence end. It is disabled while the sequence
    ''' plays or records, so the end cannot be grabbed during playback.
    ''' </summary>
    Public Function CheckMouseOverEndOfSequenceMarker(ByVal MousePixel As System.Drawing.Point) As Boolean
        If Sequence Is Nothing Then Return False
        If Sequence.GetState = V3D.TSequence.SequencePlayStates.playing Then Return False
        If Sequence.GetState = V3D.TSequence.SequencePlayStates.recording Then Return False
        Dim EndOfSequencePixel As Integer = Me.TimeToPixel(Sequence.SequenceLenght - Me.TimeLeft)
        If MousePixel.X >= EndOfSequencePixel - 2 And MousePixel.X <= EndOfSequencePixel + 2 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Converts a span of seconds to pixels at pBlock.Width / TimeWidth pixels per second, rounded
    ''' to an Integer. Example: 800 px for 20 s is 40 px/s, so 2.5 s is 100 px. Callers subtract
    ''' TimeLeft first to get a position in the view.
    ''' </summary>
    Public Function TimeToPixel(ByVal time As Double) As Integer
        If Me.pBlock Is Nothing Then
            Return 1
        End If
        Return CInt(Me.pBlock.Width / Me.TimeWidth * time)
    End Function
    ''' <summary>
    ''' The inverse of TimeToPixel, without rounding. Example: with 800 px for 20 s, 100 px is 2.5
    ''' s. Callers add TimeLeft to get an absolute time.
    ''' </summary>
    Public Function PixelToTime(ByVal px As Integer) As Double
        If Me.pBlock Is Nothing Then
            Return 1
        End If
        Return Me.TimeWidth / Me.pBlock.Width * px
    End Function

#End Region

    ''' <summary>
    ''' With a bound sequence whose resolution differs, the user must confirm, because the new grid
    ''' re-rounds block times. Cancelling returns before anything changes, including the meter's own
    ''' resolution.
    ''' </summary>
    Private Sub VuMeterControl1_OnChangeFrameRate(ByVal sender As Object, ByVal NewValue As Globals.TimeCodeResolution) Handles VuMeterControl1.OnChangeFrameRate
        If (Sequence IsNot Nothing) Then
            If (Sequence.EditorResolution <> NewValue) Then
                If ShowMsgBox("Warning: when changing the frame rate, events on the timeline can be moved or their length changed!", MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, Nothing) <> Windows.Forms.DialogResult.OK Then Return
                Sequence.EditorResolution = NewValue
            End If
        End If
        Me.VuMeterControl1.Resolution = NewValue
        Me.Resolution = NewValue
        Me.UpdateTimeLine(TimeLineViewTypes.All)
    End Sub

    Private Sub VuMeterControl1_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles VuMeterControl1.MouseDoubleClick
        If Sequence Is Nothing Then Return
        ' Asks for a time code starting from the current playback time. A non-empty answer moves
        ' playback there and centres the view on it, with the left edge kept at 0 or later.
        Dim t = Core.GUIActionControl.ShowTimecodeInputBox(Me.ParentForm, New Globals.TTimeCode(Sequence.GetSongPosition, Sequence.EditorResolution))
        If Not t.Empty Then
            Me.Sequence.SetSongPosition(t.TotalSeconds)
            Dim ls As Double = t.TotalSeconds - (Me.TimeWidth / 2)
            If ls < 0 Then ls = 0
            Me.TimeLeft = ls
            Me.UpdateTimeLine(TimeLineViewTypes.All)
        End If
    End Sub

    ''' <summary>
    ''' Shared by both sliders. SizeSlider2 sets the row zoom directly. SizeSlider1 sets TimeWidth
    ''' to 20 times its value, so 1 means 20 s and the range gives 1 to 200 s. TimeLeft is
    ''' unchanged, so slider zoom keeps the left edge fixed.
    ''' </summary>
    Public Sub ZoomFader_Scroll(sender As Object, e As Single) Handles SizeSlider1.Scroll, SizeSlider2.Scroll
        If (sender Is Me.SizeSlider2) Then
            Me.TrackZoomFactor = e
            Me.VScrollBar1_Scroll(VScrollBar1, Nothing)
            Return
        End If
        If (sender Is Me.SizeSlider1) Then
            Me.TimeWidth = 20 * e
            Me.UpdateTimeLine(TimeLineViewTypes.RulerView Or TimeLineViewTypes.BlockView)
            Me.HScrollBar1.pDraw.Invalidate()
            Return
        End If
    End Sub

#End Region

#Region " Declarations "
    ''' <summary>
    ''' Read by DrawingBackGround to draw the green insert line. Outside code sets these during its
    ''' own drag handling.
    ''' </summary>
    Public DropMarkerTrack As V3D.TBaseTrack
    Public DropMarkerPosition As DropMarkerPositions
    ''' <summary>
    ''' Row under the last press in pBlock; moves with a button held and the release go to it. It is
    ''' separate from _LastTrack, which tracks hover in pTrack.
    ''' </summary>
    Private LastTrack As V3D.TBaseTrack
    ''' <summary>
    ''' Last mouse or drag point in panel coordinates; its Y picks the row to highlight.
    ''' </summary>
    Private LastMovePoint As Point

    ''' <summary>
    ''' Raised by DropTrack before a row is moved; setting Cancel to True leaves the hierarchy
    ''' unchanged.
    ''' </summary>
    Public Event BeforeTrackDrop(ByVal DragingTrack As V3D.TBaseTrack, ByVal DestinationTrack As V3D.TBaseTrack, ByRef Cancel As Boolean)
    ''' <summary>
    ''' Absolute times in seconds drawn as snap lines in the block view.
    ''' </summary>
    Public SnapPositions As New List(Of Double)
    Public SnappingEnabled As Boolean = True

    ''' <summary>
    ''' Cached ruler bitmap, replaced on each ruler rebuild.
    ''' </summary>
    Private _Image As Image

    ''' <summary>
    ''' Initialised from the control's font when the control is created.
    ''' </summary>
    Public Property Font_Ruler As Font = Me.Font

    ''' <summary>
    ''' Handler for the shared sequencer event; it rebuilds only the track list.
    ''' </summary>
    Private Sub TEvent_Sequencer_InvalidateView(ByVal sender As Object)
        Me.UpdateTimeLine(TimeLineViewTypes.TrackView)
    End Sub
    Public Enum DropMarkerPositions
        Top
        Middle
        Bottom
    End Enum
    ''' <summary>
    ''' Bit flags combined with Or. TrackView, BlockView and RulerView are powers of two. All is a
    ''' separate bit that UpdateTimeLine and RefreshTimeLine expand into the three, and FullUpdate
    ''' and Timeline are other names for All.
    ''' </summary>
    Public Enum TimeLineViewTypes
        TrackView = 1
        BlockView = 2
        RulerView = 4
        All = 8
        FullUpdate = All
        Timeline = All
    End Enum
#End Region

#Region "Private Vars"
    ''' <summary>
    ''' Snapped time under the mouse in the block view, drawn as the ruler cursor line.
    ''' </summary>
    Private _MousePositionTime As Double = 0

    Private _Image_Track As Image

    Private _Image_Block As Image

    ''' <summary>
    ''' Rows laid out on screen by the last track paint, in drawing order; all row and block hit
    ''' testing searches it.
    ''' </summary>
    Private lstDrawTracks_BlockView As New List(Of V3D.TBaseTrack)
    ''' <summary>
    ''' Running height of the unlocked rows during DrawTrack, used for the vertical scroll range.
    ''' </summary>
    Private TempValue_AllTracksHeight As Integer = 0

    ''' <summary>
    ''' Set only while a DoDragDrop started by StartTrackDrag is running, which marks drag events on
    ''' pTrack as this control's own row move.
    ''' </summary>
    Private Track_DragSource As V3D.TBaseTrack = Nothing 'with this Variable saving definetly the DragSource

    ''' <summary>
    ''' Row the mouse was last over in pTrack, used to send leave and enter calls.
    ''' </summary>
    Private _LastTrack As TBaseTrack = Nothing

    Private lstSelectedBlocks As New List(Of V3D.TBaseBlock)

    ''' <summary>
    ''' Frame anchor as absolute time and content Y; the second pair holds the moving corner, kept
    ''' as time and pixel Y.
    ''' </summary>
    Private _SelectionTime1 As Double
    Private _SelectionY1 As Integer
    Private _SelectionTime2 As Double
    Private _SelectionY2 As Integer
    Private _SelectionMovePoint As Point
#End Region
End Class
