' Edits mapping elements, each a unit square placed by its own matrix, inside a gray preview area
' of fixed aspect ratio. Element geometry is kept in normalized units where 0 to 1 spans the
' preview rectangle, and GetPrevRect is recomputed on every paint and mouse event, so pixel
' positions follow the current control size. A press picks either a selection-frame corner or an
' element, and left-button moves then rescale or translate the selection and raise OnChange.
Imports V3D

Public Class MappingControl

    Public Items As New List(Of MappingElement)
    ''' <summary>
    ''' Width-to-height ratio that GetPrevRect applies to the preview height.
    ''' </summary>
    Public AspectRadio As Single = 1.7777777 '16/9 -- 0.75 '4:3
    Private meinscale As Single = 0.9
    Public SelectedItems As New List(Of MappingElement)
    Private MouseOverPointIndex As Integer = -1
    Public Event OnChange(sender As Object, e As EventArgs)
    Private MousePoint As Point
    ''' <summary>
    ''' Mouse position at the previous press or left-button move; each move measures its step from
    ''' it and then updates it.
    ''' </summary>
    Private MouseDeltaPoint As Point
    Private MouseOffset As Point
    ''' <summary>
    ''' Frame corner grabbed at mouse down, or -1; it decides whether a drag resizes or moves the
    ''' selection.
    ''' </summary>
    Private SelectedPointIndex As Integer = -1
    Private MouseDownInControl As Boolean = False
    Private MouseDownRect As Rectangle
    Private MappingDraggingActive As Boolean = False

    ''' <summary>
    ''' Double buffering and painting only in OnPaint avoid flicker, and ResizeRedraw repaints the
    ''' whole control on resize because the preview area derives from the control size.
    ''' </summary>
    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint, True)

    End Sub

    Private Function GetMappingElementPoints(mappingElement As MappingElement) As PointF()

        Dim a() As SlimDX.Vector2 = mappingElement.GetPointsTransformed
        Dim p(a.Count - 1) As PointF

        Dim PreviewRect As Rectangle = GetPrevRect()

        For i As Integer = 0 To a.Count - 1
            ' Normalized corners are scaled into the preview rectangle; with the 800x600 example
            ' of GetPrevRect, (0.5, 0.5) becomes (0.5*960-80, 0.5*540+30) = (400, 300), and
            ' building a Point rounds each value to a whole pixel.
            p(i) = New Point(a(i).X * PreviewRect.Width + PreviewRect.Left, a(i).Y * PreviewRect.Height + PreviewRect.Top)
        Next

        Return p

    End Function

    ''' <summary>
    ''' Height is meinscale of the control height, width follows AspectRadio, and the rectangle is
    ''' centered, so it may overhang the sides: an 800x600 control gives height 540, width 960, x =
    ''' (800-960)/2 = -80, y = 30.
    ''' </summary>
    Private Function GetPrevRect() As Rectangle

        Dim PreviewHeight As Single = Me.Height * meinscale
        Dim PreviewWidth As Single = PreviewHeight * AspectRadio
        Dim x As Single = (Me.Width - PreviewWidth) * 0.5
        Dim y As Single = (Me.Height - PreviewHeight) * 0.5

        Return New Rectangle(x, y, PreviewWidth, PreviewHeight)

    End Function

    Private Sub RenderMappingElement(g As Graphics, mappingElement As MappingElement)

        Dim Color1 As Color = Color.FromArgb(128, 30, 30, 30)
        Dim Color2 As Color = Color.FromArgb(255, 40, 40, 40)

        If SelectedItems.Contains(mappingElement) Then
            Color1 = Color.FromArgb(128, 40, 100, 100)
            Color2 = Color.FromArgb(255, 40, 100, 100)
        End If

        Using gPath As New Drawing2D.GraphicsPath, b As New SolidBrush(Color1), pn As New Pen(Color2)
            gPath.AddPolygon(GetMappingElementPoints(mappingElement))
            gPath.CloseFigure()
            g.FillPath(b, gPath)
            g.DrawPath(pn, gPath)
        End Using

    End Sub

    ''' <summary>
    ''' Pixel handle positions: one selected element gives its own corners, several give their
    ''' axis-aligned bounding box, ordered top-left, top-right, bottom-right, bottom-left. With no
    ''' selection the Single.MinValue and Single.MaxValue seeds would remain, which is why
    ''' RenderInteractiveSelectionFrame exits early in that case.
    ''' </summary>
    Private Function GetInteractiveSelectionFrame() As PointF()

        Dim r() As PointF

        If SelectedItems.Count = 1 Then

            r = GetMappingElementPoints(SelectedItems(0))

        Else

            Dim vmax As PointF = New PointF(Single.MinValue, Single.MinValue)
            Dim vmin As PointF = New PointF(Single.MaxValue, Single.MaxValue)

            For Each item In SelectedItems

                Dim p() As PointF = GetMappingElementPoints(item)
                For Each v In p

                    vmax.X = Math.Max(vmax.X, v.X)
                    vmax.Y = Math.Max(vmax.Y, v.Y)
                    vmin.X = Math.Min(vmin.X, v.X)
                    vmin.Y = Math.Min(vmin.Y, v.Y)

                Next

            Next

            r = New PointF() {
                New PointF(vmin.X, vmin.Y),
                New PointF(vmax.X, vmin.Y),
                New PointF(vmax.X, vmax.Y),
                New PointF(vmin.X, vmax.Y)
            }

        End If

        Return r

    End Function

    ''' <summary>
    ''' Square of side s centered on p; handles are drawn at 8 px but hit-tested at 10 px, giving a
    ''' slightly larger target.
    ''' </summary>
    Private Function GetPointRect(p As PointF, s As Single) As Rectangle
        Return New Rectangle(New Point(p.X - s / 2, p.Y - s / 2), New Size(s, s))
    End Function

    Private Sub RenderInteractiveSelectionFrame(g As Graphics)

        If SelectedItems.Count <= 0 Then Exit Sub

        Dim r() As PointF = GetInteractiveSelectionFrame()
        Using gPath As New Drawing2D.GraphicsPath, p As New Pen(Color.FromArgb(255, 40, 100, 100))

            gPath.AddPolygon(r)
            gPath.CloseAllFigures()
            p.DashStyle = Drawing2D.DashStyle.Dash
            g.DrawPath(p, gPath)
        End Using

        For i As Integer = 0 To r.Count - 1
            Dim c As Color = Color.FromArgb(255, 40, 100, 100)
            If MouseOverPointIndex = i Then
                c = Color.FromArgb(255, 255, 128, 0)
            End If
            Using b As New SolidBrush(c)
                g.FillRectangle(b, GetPointRect(New Point(r(i).X, r(i).Y), 8))
            End Using
        Next

    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)

        Dim g As Graphics = e.Graphics
        Dim rect As Rectangle = Me.ClientRectangle
        ' Later entries in Items paint over earlier ones, and the selection frame and drag
        ' rectangle come last so they stay on top.
        g.FillRectangle(Brushes.Black, rect)

        g.FillRectangle(Brushes.Gray, GetPrevRect)

        For Each item In Items
            RenderMappingElement(g, item)
        Next

        RenderInteractiveSelectionFrame(g)

        If MappingDraggingActive Then
            Dim p As New Pen(New SolidBrush(Color.FromArgb(255, 0, 255, 255)))
            p.DashStyle = Drawing2D.DashStyle.Dash
            g.DrawRectangle(p, MouseDownRect)
        End If

    End Sub

    ''' <summary>
    ''' Returns the first element in Items order whose polygon holds the point, or Nothing; where
    ''' elements overlap, that is the one painted underneath.
    ''' </summary>
    Private Function HitTestTest(point As Point) As MappingElement

        For Each item In Items
            Dim p() As PointF = GetMappingElementPoints(item)
            Dim pg As New TriangulationHelper.Polygon(p)
            If pg.PointInPolygon(point.X, point.Y) Then
                Return item
            End If
        Next

        Return Nothing

    End Function

    Private Function HitTestSelectionFrame(point As Point) As Integer

        Dim arrpoints() As PointF = GetInteractiveSelectionFrame()
        For i As Integer = 0 To arrpoints.Count - 1
            If GetPointRect(arrpoints(i), 10).Contains(point) Then
                Return i
            End If
        Next

        Return -1

    End Function

    Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
        MyBase.OnMouseDown(e)

        SelectedPointIndex = -1
        MousePoint = e.Location

        ' A hit on a frame corner takes priority and leaves the selection unchanged.
        If SelectedItems.Count > 0 Then

            Dim i As Integer = HitTestSelectionFrame(e.Location)

            If i >= 0 Then
                SelectedPointIndex = i
                MouseDeltaPoint = e.Location
                Exit Sub
            End If

        End If

        Dim item As MappingElement = HitTestTest(e.Location)

        ' The selection is cleared unless Ctrl is held without Shift, or the clicked element is
        ' already selected so a group can be dragged together; a click on empty space has item
        ' Nothing and clears it too.
        If (Not My.Computer.Keyboard.CtrlKeyDown Or My.Computer.Keyboard.ShiftKeyDown) AndAlso SelectedItems.Contains(item) = False Then
            SelectedItems.Clear()
        End If

        If item IsNot Nothing Then
            If SelectedItems.Contains(item) = False Then
                SelectedItems.Add(item)
            End If
            MouseDownInControl = True
        End If

        Me.Invalidate()
        MappingDraggingActive = False
        MouseDeltaPoint = e.Location

    End Sub

    ''' <summary>
    ''' Inverse of the pixel mapping in GetMappingElementPoints: in the 800x600 example, pixel (400,
    ''' 300) becomes ((400+80)/960, (300-30)/540) = (0.5, 0.5).
    ''' </summary>
    Private Function CalcPoint2Trans(s As PointF) As SlimDX.Vector2

        Dim r As Rectangle = GetPrevRect()
        CalcPoint2Trans = New SlimDX.Vector2((s.X - r.X) / r.Width, (s.Y - r.Y) / r.Height)

    End Function

    ''' <summary>
    ''' True when any of the first three rows is shorter than 0.001, meaning a frame axis has
    ''' collapsed; MoveSelectionframePoint then does not apply the matrix.
    ''' </summary>
    Private Function CheckTrans(trans As SlimDX.Matrix) As Boolean

        Dim len1 As Single = trans.Rows(0).Length
        Dim len2 As Single = trans.Rows(1).Length
        Dim len3 As Single = trans.Rows(2).Length

        Dim s As Single = 0.001

        If len1 < s Or len2 < s Or len3 < s Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Maps the unit square onto the frame in normalized units, reading only point 0, the X of
    ''' point 1 and the Y of point 3: corners (0.2,0.1), (0.6,0.1), (0.6,0.5), (0.2,0.5) give scale
    ''' (0.4, 0.4) and translation (0.2, 0.1).
    ''' </summary>
    Private Function RefreshSelectionFrameTrans(pointF As PointF()) As SlimDX.Matrix

        Dim v2(pointF.Count - 1) As SlimDX.Vector2
        For i As Integer = 0 To pointF.Count - 1
            v2(i) = CalcPoint2Trans(pointF(i))
        Next

        Dim sx As Single = v2(1).X - v2(0).X
        Dim sy As Single = v2(3).Y - v2(0).Y
        Dim dx As Single = v2(0).X
        Dim dy As Single = v2(0).Y
        RefreshSelectionFrameTrans = SlimDX.Matrix.Transformation2D(SlimDX.Vector2.Zero, 0, New SlimDX.Vector2(sx, sy), SlimDX.Vector2.Zero, 0, New SlimDX.Vector2(dx, dy))

    End Function

    ''' <summary>
    ''' Each selected transform is multiplied by the old frame matrix's inverse, which places the
    ''' element relative to the frame as a unit square, and then by the new frame matrix, so
    ''' elements stretch with the frame; SlimDX applies the right-hand factor last.
    ''' </summary>
    Private Sub MoveSelectionframePoint(iPoint As Integer, point As Point)

        Dim arrPoints() As PointF = GetInteractiveSelectionFrame()
        Dim trans As SlimDX.Matrix = RefreshSelectionFrameTrans(arrPoints)
        arrPoints(iPoint) = New PointF(arrPoints(iPoint).X + point.X, arrPoints(iPoint).Y + point.Y)

        ' Neighboring corners that share an X or Y with the dragged one follow it to keep the
        ' frame rectangular; dragging corner 2 by (10, 20) also moves corner 1 right by 10 and
        ' corner 3 down by 20.
        Select Case iPoint
            Case 0
                arrPoints(1).Y += point.Y
            Case 1
                arrPoints(0).Y += point.Y
                arrPoints(2).X += point.X
            Case 2
                arrPoints(1).X += point.X
                arrPoints(3).Y += point.Y
            Case 3
                arrPoints(0).X += point.X
                arrPoints(2).Y += point.Y
        End Select

        Dim trans2 As SlimDX.Matrix = RefreshSelectionFrameTrans(arrPoints)

        For Each item In SelectedItems
            If CheckTrans(trans2) = False Then
                item.Transform = SlimDX.Matrix.Multiply(item.Transform, SlimDX.Matrix.Invert(trans))
                item.Transform = SlimDX.Matrix.Multiply(item.Transform, trans2)
            End If
        Next

    End Sub

    Protected Overrides Sub OnMouseMove(e As MouseEventArgs)

        MyBase.OnMouseMove(e)

        ' Corners 0 and 2 lie on the top-left to bottom-right diagonal, and corners 1 and 3 lie on
        ' the other.
        If SelectedItems.Count > 0 Then
            MouseOverPointIndex = HitTestSelectionFrame(e.Location)
            Select Case MouseOverPointIndex
                Case 0, 2
                    Me.Cursor = Cursors.SizeNWSE
                Case 1, 3
                    Me.Cursor = Cursors.SizeNESW
            End Select
            If MouseOverPointIndex < 0 Then Me.Cursor = Cursors.Default
        End If

        If e.Button = Windows.Forms.MouseButtons.Left Then

            ' The step is incremental because earlier moves have already updated the transforms.
            Dim delta As Point = e.Location - MouseDeltaPoint
            MouseDeltaPoint = e.Location
            MouseOffset = e.Location - MousePoint
            If SelectedPointIndex >= 0 Then

                MoveSelectionframePoint(SelectedPointIndex, delta)
                RaiseEvent OnChange(Me, New EventArgs)

            Else

                If SelectedItems.Count > 0 Then

                    ' Pixel steps become normalized units and are applied after each element's
                    ' placement: a 96 px move on a 960 px wide preview shifts by 0.096.
                    Dim PreviewRect As Rectangle = GetPrevRect()
                    Dim transDelta As SlimDX.Matrix = SlimDX.Matrix.Translation(New SlimDX.Vector3(delta.X / PreviewRect.Width, delta.Y / PreviewRect.Height, 0))

                    For Each item In SelectedItems
                        item.Transform = SlimDX.Matrix.Multiply(item.Transform, transDelta)
                    Next
                    RaiseEvent OnChange(Me, New EventArgs)

                End If

            End If

        End If

        ' Repaints on every move, not only while dragging, so the hover highlight stays current.
        Me.Invalidate()

    End Sub

    Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        If MappingDraggingActive Then
            For Each item In Items
                Dim p() As PointF = GetMappingElementPoints(item)
                Dim pg As New TriangulationHelper.Polygon(p)
                Dim rect As PointF() = pg.FindSmallestBoundingRectangle
            Next
            MappingDraggingActive = False
        End If
    End Sub


End Class

Public Class MappingElement

    Public Transform As SlimDX.Matrix
    Public Tag As Object

    ''' <summary>
    ''' Returns a fresh array of unit-square corners on each call, ordered top-left, top-right,
    ''' bottom-right, bottom-left in y-down space, so callers may overwrite it.
    ''' </summary>
    Public Function GetPoints() As SlimDX.Vector2()

        GetPoints = New SlimDX.Vector2() {
            New SlimDX.Vector2(0, 0),
            New SlimDX.Vector2(1, 0),
            New SlimDX.Vector2(1, 1),
            New SlimDX.Vector2(0, 1)
        }

    End Function

    Public Function GetPointsTransformed() As SlimDX.Vector2()

        Dim points() As SlimDX.Vector2 = GetPoints()

        For i As Integer = 0 To points.Count - 1
            ' TransformCoordinate divides by the resulting w; NaN results, for example from a w of
            ' zero, become 0 so drawing and hit tests get finite values.
            points(i) = SlimDX.Vector2.TransformCoordinate(points(i), Transform)
            If Single.IsNaN(points(i).X) Then points(i).X = 0
            If Single.IsNaN(points(i).Y) Then points(i).Y = 0
        Next

        Return points

    End Function

End Class
