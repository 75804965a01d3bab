' Draws a horizontally scrolling strip of item thumbnails in pDraw, with the selected item
' centered inside an outlined square, and wraps ProgressFader1 with five preset buttons. The
' scroll position is kept on a scale where the whole Items list spans 360 units and item i is
' centered at -(360/Items.Count)*i. Dragging moves the current position directly, while mouse-up
' or a click picks a target item. Timer1 then eases the position toward the target, snaps it, and
' raises SelectedIndexChanged and SelectedIndexHasChanged. GetFaderDistance converts pixels to
' scale units, and each paint records _lineMax, which GetIndexByLocation reads to map a pixel to
' an item.
Imports System.Drawing.Drawing2D

<System.ComponentModel.DefaultEvent("FaderScroll")> Public Class ctlFeatureSlider

    Private _pen As New Pen(Color.FromKnownColor(KnownColor.Info), 2)

    Private _defaultThumbnail As Image = My.Resources.NoThumbnail
    ''' <summary>
    ''' Current scroll position in scale units: 0 centers the first item, and each later item sits
    ''' 360/Items.Count further into the negative.
    ''' </summary>
    Private _faderLen As Single
    ''' <summary>
    ''' Recomputed by every paint as half the strip width in scale units minus _faderLen, so hit
    ''' tests in GetIndexByLocation use the position from the last paint.
    ''' </summary>
    Private _lineMax As Single
    ''' <summary>
    ''' Target position that Timer1 eases _faderLen toward.
    ''' </summary>
    Private _animSolMax As Single
    Private _lineGradientBrush1 As LinearGradientBrush
    Private _lineGradientBrush2 As LinearGradientBrush

    Private _click As Boolean = False
    ''' <summary>
    ''' Pointer position at the previous drag step; it is reset on each move so each step adds only
    ''' the new delta.
    ''' </summary>
    Private _beginDrag As Point

    Private _UserMove As Boolean

    Private _ToolTip As New System.Windows.Forms.ToolTip

    Public Event SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event SelectedIndexHasChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Selected index, -1 until an item is selected.
    ''' </summary>
    Private _state_owned As Integer = -1
    Public Items As New List(Of ListViewItem)
    Private _showToolTips As Boolean = False
    Public Event FaderScroll(ByVal sender As Object, ByVal e As System.EventArgs)

    Public Sub New()
        InitializeComponent()
        Me.SetStyle(ControlStyles.UserPaint Or ControlStyles.ResizeRedraw Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer, True)
        InitLinearDrawBrushes()
        ' Both positions start at 0, so the ticks only set a 100 ms interval until a target is
        ' set.
        If Not Me.DesignMode Then
            Timer1.Enabled = True
        End If
        DockFader()
    End Sub

#Region "Properties"

    Public Property ShowToolTips() As Boolean
        Get
            Return _showToolTips
        End Get
        Set(ByVal value As Boolean)
            _showToolTips = value
        End Set
    End Property

    Public Property PercentButtonVisible As Boolean
        Get
            Return Panel1.Visible
        End Get
        Set(ByVal value As Boolean)
            Panel1.Visible = value
        End Set
    End Property

    Public Property ImageBarVisible As Boolean
        Get
            Return pDraw.Visible
        End Get
        Set(ByVal value As Boolean)
            pDraw.Visible = value
            ' Re-docks the fader because its layout depends on the image strip.
            DockFader()
        End Set
    End Property

    Public Property FaderVisible As Boolean
        Get
            Return ProgressFader1.Visible
        End Get
        Set(ByVal value As Boolean)
            ProgressFader1.Visible = value
        End Set
    End Property

    Public Sub BeginUpdate()

    End Sub
    Public Sub EndUpdate()

    End Sub

#End Region

    ''' <summary>
    ''' Fills the control with the fader when _click is True, otherwise docks it to the bottom.
    ''' </summary>
    Private Sub DockFader()
        If _click = True Then
            ProgressFader1.Dock = DockStyle.Fill
        Else
            ProgressFader1.Dock = DockStyle.Bottom
        End If
    End Sub

    ''' <summary>
    ''' Each tick moves _faderLen a tenth of the remaining distance toward _animSolMax, at least 1
    ''' unit, at a 1 ms interval; at rest the interval drops to 100 ms. From 0 toward -90 the first
    ''' step is 9, the next 8.1.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        Dim newint As Integer

        If _faderLen > _animSolMax Then
            Timer1.Interval = 1

            Dim Value As Single = (Math.Abs(_faderLen - _animSolMax)) / 10
            If Value < 1 Then
                Value = 1
            End If
            _faderLen -= Value
        ElseIf _faderLen < _animSolMax Then
            Timer1.Interval = 1
            Dim Value As Single = (Math.Abs(_faderLen - _animSolMax)) / 10
            If Value < 1 Then
                Value = 1
            End If
            _faderLen += Value
        ElseIf _faderLen = _animSolMax Then
            Timer1.Interval = 100
            Exit Sub
        End If


        ' Within 10 units of the target the position snaps and the timer stops. With 4 items,
        ' _faderLen -180 gives (4/360)*-180 = -2, so the index is 2; the Integer conversion rounds
        ' fractional positions to the nearest item.
        If _faderLen < _animSolMax + 10 And _faderLen > _animSolMax - 10 Then
            _faderLen = _animSolMax
            newint = (Items.Count / 360) * _faderLen
            If _state_owned <> newint * -1 Then
                _state_owned = newint * -1
                RaiseEvent SelectedIndexChanged(Me, New System.EventArgs)
            End If

            pDraw.Refresh()
            Timer1.Enabled = False
            ' This fires on every settle even if the index stayed the same, unlike
            ' SelectedIndexChanged, which fires only on a change.
            RaiseEvent SelectedIndexHasChanged(Me, New System.EventArgs)

        Else
            pDraw.Refresh()

        End If

    End Sub

    Public Property SelectedIndex() As Integer

        Get
            Return _state_owned
        End Get

        Set(ByVal value As Integer)
            ' The index is stored before SetByInt runs, so SetByInt sees no change and the setter
            ' raises no SelectedIndexChanged, but SetByInt still jumps _faderLen to the item's
            ' position.
            _state_owned = value
            SetByInt(value, True)
            pDraw.Refresh()

        End Set
    End Property

    Private _imageList As ImageList
    Public Property StateImageList() As ImageList
        Get
            Return _imageList
        End Get
        Set(ByVal value As ImageList)
            _imageList = value

        End Set
    End Property

    Private _showText As Boolean = True
    Public Property ShowText As Boolean
        Set(ByVal value As Boolean)
            _showText = value

        End Set
        Get
            Return _showText
        End Get
    End Property

    Private Sub pDraw_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pDraw.MouseLeave
        _ToolTip.Hide(pDraw)
    End Sub

    Private Sub pDraw_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pDraw.Paint
        DockFader()

        ' Painting stops when the position is negative infinity.
        If _faderLen = Single.NegativeInfinity Then Exit Sub
        ' fc is the strip width and cm half of it, both in scale units.
        Dim fc As Single = pDraw.Width * GetFaderDistance()
        Dim cm As Single = (pDraw.Width / 2) * GetFaderDistance()

        For i As Integer = 0 To Items.Count - 1
            Dim w As Single = pDraw.Height
            ' x is the pixel where the first item is centered: _faderLen in pixels plus half the
            ' width. With height 50 and 4 items, _faderLen -90 is -50 px, so item 1 lands at the
            ' center.
            Dim x As Single = (_faderLen + cm) / GetFaderDistance()
            Dim xd As Single = ((w * i) + x) - (w / 2)
            Dim yd As Single = 0

            ' Thumbnails shrink by 1 px per 50 px between their center and the control's center,
            ' then shift by half that to stay centered. An item 100 px off center is drawn 2 px
            ' smaller.
            Dim Prozent As Single = (Math.Abs((Me.Width / 2) - (xd + (w / 2))) / 50)

            w -= Prozent
            xd += (Prozent / 2)
            yd += (Prozent / 2)

            Dim img As Image = _defaultThumbnail
            Dim s As String = Items(i).ImageKey
            ' The default thumbnail is used when there is no image list, the key is empty, or the
            ' key is not in the list.
            If (Not (StateImageList Is Nothing)) AndAlso s <> "" Then
                If StateImageList.Images.ContainsKey(s) Then img = StateImageList.Images(s)

            End If
            e.Graphics.DrawImage(img, xd, yd, w, w)

            Dim txt As String = Items(i).Text
            If txt <> "" And _showText = True Then
                Dim font As Font = Nothing
                If Not Items(i).Font Is Nothing Then
                    font = Items(i).Font
                Else
                    font = Me.Font
                End If


                Dim Color As Color = Me.ForeColor
                ' The item's own color applies only when it is not the empty Color.
                If Not Items(i).ForeColor = Nothing Then
                    Color = Items(i).ForeColor
                End If

                Dim Size As SizeF = e.Graphics.MeasureString(txt, font)
                ' Centers the text over the thumbnail.
                Dim textpos As New PointF(xd + (w / 2) - (Size.Width / 2), yd + (w / 2) - (Size.Height / 2))
                Dim brush As New SolidBrush(Color)
                e.Graphics.DrawString(txt, font, brush, textpos.X, textpos.Y)
                brush.Dispose()
                brush = Nothing

            End If

        Next

        Dim rw As Single = pDraw.Height - 1
        ' The outline square, one pixel smaller than the strip height, marks the slot of the
        ' selected item.
        Dim rec As New Rectangle(pDraw.Width / 2 - (rw / 2), 1, rw, rw)

        e.Graphics.DrawRectangle(_pen, rec)
        _lineMax = (fc / 2) - _faderLen

        ' The gradients cover the areas left and right of the center square and darken toward the
        ' outer edges.
        Dim r As Single = (pDraw.Width / 2) - (pDraw.Height / 2)
        Dim rh As Single = pDraw.Height
        e.Graphics.FillRectangle(_lineGradientBrush1, 0, 0, r, rh)
        e.Graphics.FillRectangle(_lineGradientBrush2, CSng((pDraw.Width / 2) + (pDraw.Height / 2)), 0, r, rh)

    End Sub

    Dim _updateMouse As Point
    Private Sub pDraw_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pDraw.MouseDown
        _beginDrag = e.Location
        ' _updateMouse keeps the press point for the click test in MouseUp, while _beginDrag moves
        ' along with the drag.
        _updateMouse = e.Location
    End Sub

    Private Sub pDraw_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pDraw.MouseMove

        ' The tooltip is re-shown only when the item's text differs from the last one shown, which
        ' is kept in the Tag.
        If _showToolTips = True Then
            Dim index As Integer = GetIndexByLocation(e.X)
            If index = -1 Then
                Exit Sub
            End If
            Dim item As ListViewItem = Items(index)
            If CStr(_ToolTip.Tag) <> item.ToolTipText Then
                _ToolTip.Show(item.ToolTipText, pDraw, e.X, e.Y + 20)
                _ToolTip.Tag = item.ToolTipText
            End If
        End If


        If e.Button = Windows.Forms.MouseButtons.None = True Then Exit Sub
        If Items.Count = 0 Then Exit Sub
        Dim xn As Single = e.X - _beginDrag.X
        ' Pixel movement is converted to scale units; moving right raises _faderLen and brings
        ' earlier items toward the center.
        Dim v As Single = GetFaderDistance() * xn
        _beginDrag = e.Location
        _faderLen += v

        Dim Check As Single = _faderLen * -1
        ' The target follows the drag only while the position lies between 0 and -360.
        If Check >= 0 And Check <= 360 Then
            _animSolMax = _faderLen
        End If

        Me.Refresh()


    End Sub

    Private Sub pDraw_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pDraw.MouseUp
        If _UserMove Then
            _UserMove = False
            Exit Sub
        End If

        Dim g As Point = e.Location - _updateMouse

        ' Movement under 2 px on both axes since the press counts as a click, which selects the
        ' item under the pointer instead of snapping.
        If Math.Abs(g.X) < 2 And Math.Abs(g.Y) < 2 Then
            pDraw_MouseClick(Nothing, e)
            _UserMove = False
            Exit Sub
        End If

        If Items.Count > 0 AndAlso _faderLen <> Single.NegativeInfinity Then
            ' Snaps to the nearest item. With 4 items and _faderLen -400, newint = 4.44 rounded to
            ' 4, and toWrite 360 clamps to 270, the last item. Index 4 is out of range, so no
            ' event fires here; the timer raises it when settling at index 3.
            Dim newint As Integer = -((Items.Count / 360) * _faderLen)

            Dim dvnd As Single = (360 / Items.Count)

            Dim toWrite As Single = (360 / Items.Count) * newint
            ' A position right of the first item gives a negative value and clamps to the first
            ' item.
            If toWrite < 0 Then toWrite = 0
            If toWrite >= 360 Then
                toWrite = Math.Abs((-360 + dvnd))
            End If
            _animSolMax = -toWrite

            If newint >= 0 And newint <= Items.Count - 1 Then
                If _state_owned <> newint Then
                    _state_owned = newint
                    RaiseEvent SelectedIndexChanged(Me, New System.EventArgs)
                End If
            End If

            Timer1.Enabled = True

        End If


    End Sub

    Private Sub pDraw_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim index As Integer = GetIndexByLocation(e.X)
        _UserMove = True
        ' Only the target moves here, and the timer animates to it; SelectedIndexChanged fires at
        ' once if the index differs.
        SetByInt(index, False)
        Timer1.Enabled = True
    End Sub

#Region "functions"

    ''' <summary>
    ''' Maps pixel x to an item: the result works out to -_faderLen/(360/Count) + (xPos -
    ''' width/2)/height, rounded and clamped to 0..Count-1, or -1 with no items. For 4 items, height
    ''' 50, width 400, _faderLen -90 and xPos 300, that is 1 + 2 = 3.
    ''' </summary>
    Private Function GetIndexByLocation(ByVal xPos As Single) As Integer
        Dim TempHeight As Single = pDraw.Height
        Dim TempWidth As Single = (Items.Count * TempHeight)
        If Items.Count = 0 Then
            Return -1
        End If

        Dim ads As Single = (360 / TempWidth) * xPos

        Dim ds As Single = ((pDraw.Width / 2) * GetFaderDistance())
        Dim newpos As Single = (_lineMax - ds + ads) - (360 / TempWidth) * (pDraw.Width / 2)
        Dim newint As Integer = ((Items.Count) / 360) * newpos
        If newint < 0 Then
            Return 0
        ElseIf newint > Items.Count - 1 Then
            Return Items.Count - 1
        Else
            Return newint
        End If


    End Function

    ''' <summary>
    ''' Sets the target to -(360/Count)*index, and with setvalue also jumps there and redraws.
    ''' Negative indices and an empty list leave everything unchanged.
    ''' </summary>
    Private Sub SetByInt(ByVal index As Integer, ByVal setvalue As Boolean)

        If index < 0 Then Exit Sub
        If Items.Count = 0 Then Exit Sub
        Dim nextvalue As Single = (360 / Items.Count)

        _animSolMax = -1 * Math.Abs(nextvalue * index)

        If setvalue = True Then
            _faderLen = _animSolMax
            pDraw.Refresh()
        End If
        If index <> _state_owned Then
            _state_owned = index
            RaiseEvent SelectedIndexChanged(Me, New System.EventArgs)
        End If

    End Sub

    ''' <summary>
    ''' Scale units per pixel: one item spans 360/Count units and Height pixels, so 4 items at
    ''' height 50 give 1.8. With no items it returns 1.
    ''' </summary>
    Private Function GetFaderDistance() As Single
        Dim TempHeight As Single = pDraw.Height
        If Items.Count = 0 Then
            Return 1
        End If

        Dim ads As Single = (360 / Items.Count) / TempHeight
        Return ads
    End Function

#End Region


    Private Sub pDraw_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pDraw.SizeChanged
        InitLinearDrawBrushes()
        pDraw.Refresh()
    End Sub

    Private Sub pDraw_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pDraw.Click

    End Sub

    ''' <summary>
    ''' Left brush runs from nearly opaque black at x=0 to transparent at the center square's left
    ''' edge, and the right brush mirrors it from the square's right edge to the strip end. Below 60
    ''' px width the previous brushes are kept; otherwise they are disposed before being replaced.
    ''' </summary>
    Private Sub InitLinearDrawBrushes()
        Dim s1 As Single = 0
        Dim st As Single = (pDraw.Width / 2) - (pDraw.Height / 2)
        Dim s2 As Single = st + (pDraw.Height)
        Dim st2 As Single = pDraw.Width

        If pDraw.Width < 60 Then Exit Sub

        If _lineGradientBrush1 IsNot Nothing Then _lineGradientBrush1.Dispose()
        If _lineGradientBrush2 IsNot Nothing Then _lineGradientBrush2.Dispose()

        _lineGradientBrush1 = New LinearGradientBrush(New Point(s1, 0), New Point(st, 0), Color.FromArgb(250, 0, 0, 0), Color.FromArgb(0, 0, 0, 0))
        _lineGradientBrush2 = New LinearGradientBrush(New Point(s2, 0), New Point(st2, 0), Color.FromArgb(0, 0, 0, 0), Color.FromArgb(250, 0, 0, 0))


    End Sub

    Private Sub ProgressFader1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles ProgressFader1.Scroll
        ' Forwards fader scrolls to the control's own FaderScroll event.
        RaiseEvent FaderScroll(Me, New System.EventArgs)
    End Sub

    Public Property FaderValue As Single
        Get
            Return ProgressFader1.Value
        End Get
        Set(value As Single)
            ProgressFader1.Value = value
        End Set
    End Property
    ''' <summary>
    ''' Button1 to Button5 set the fader to 0, 0.25, 0.5, 0.75 and 1.
    ''' </summary>
    Private Sub PercentButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button5.Click, Button4.Click, Button3.Click, Button2.Click, Button1.Click
        If sender Is Button1 Then
            ProgressFader1.Value = 0

        ElseIf sender Is Button2 Then
            ProgressFader1.Value = 0.25

        ElseIf sender Is Button3 Then
            ProgressFader1.Value = 0.5

        ElseIf sender Is Button4 Then
            ProgressFader1.Value = 0.75

        ElseIf sender Is Button5 Then
            ProgressFader1.Value = 1

        End If

    End Sub

    Private Sub ctlFeatureSlider_Load(sender As Object, e As EventArgs)

    End Sub

    Private Sub ProgressFader1_Scroll_1(sender As Object, e As ScrollEventArgs)

    End Sub

    Private Sub ProgressFader1_Load(sender As Object, e As EventArgs) Handles ProgressFader1.Load

    End Sub

    Private Sub ProgressFader1_Scroll_2(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles ProgressFader1.Scroll

    End Sub
End Class
