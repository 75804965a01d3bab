''' <summary>
''' The geometric correction's picker: four corner points of a projection surface in texture
''' coordinates (0 to 1: top left, top right, bottom right, bottom left) that the user drags, over
''' a grid, with the soft edges shaded at each side.
''' </summary>
Public Class TPerspectivePicking
    Inherits Control

    ''' <summary>
    ''' Corners stay in 0 to 1 texture coordinates and are only scaled by ToScreen when painting or
    ''' hit-testing, so they keep their place when the control is resized.
    ''' </summary>
    Private ReadOnly Points As PointF() = {New PointF(0, 0), New PointF(1, 0), New PointF(1, 1), New PointF(0, 1)}
    ''' <summary>
    ''' The corner being dragged, or -1 between a mouse up and the next mouse down.
    ''' </summary>
    Private dragIndex As Integer = -1

    Public Property BackgroundLinesColor As Color = Color.FromArgb(30, 30, 30)
    ''' <summary>
    ''' Edge widths are fractions of the control's height (top, bottom) or width (left, right);
    ''' setting them does not repaint.
    ''' </summary>
    Public Property Edge_Top As Single
    Public Property Edge_Left As Single
    Public Property Edge_Right As Single
    Public Property Edge_Bottom As Single

    Public Event Onchange()

    Public Sub New()
        DoubleBuffered = True
    End Sub

    Public Function GetTexelPoint(ByVal Index As Integer) As PointF
        Return Points(Index)
    End Function

    ''' <summary>
    ''' Unlike a drag, setting a point here raises no Onchange.
    ''' </summary>
    Public Sub SetTexelPoint(ByVal Index As Integer, ByVal Point As PointF)
        Points(Index) = Point
        Invalidate()
    End Sub

    ''' <summary>
    ''' The corners go back to the whole texture, and the change is reported.
    ''' </summary>
    Public Sub Reset()
        Points(0) = New PointF(0, 0) : Points(1) = New PointF(1, 0)
        Points(2) = New PointF(1, 1) : Points(3) = New PointF(0, 1)
        Edge_Top = 0 : Edge_Left = 0 : Edge_Right = 0 : Edge_Bottom = 0
        Invalidate()
        RaiseEvent Onchange()
    End Sub

    Private Function ToScreen(ByVal p As PointF) As PointF
        ' Scaling by size minus 1 puts coordinate 1 on the last pixel, so a width of 201 maps x 1
        ' to 200.
        Return New PointF(p.X * (ClientSize.Width - 1), p.Y * (ClientSize.Height - 1))
    End Function

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim g As Graphics = e.Graphics
        Dim w As Integer = ClientSize.Width, h As Integer = ClientSize.Height
        Using grid As New Pen(BackgroundLinesColor)
            For i = 0 To 10
                ' Eleven lines mark tenths of the area, and integer division keeps them on whole
                ' pixels.
                g.DrawLine(grid, i * (w - 1) \ 10, 0, i * (w - 1) \ 10, h)
                g.DrawLine(grid, 0, i * (h - 1) \ 10, w, i * (h - 1) \ 10)
            Next
        End Using
        Dim quad As PointF() = Points.Select(Function(p) ToScreen(p)).ToArray()
        Using fill As New SolidBrush(Color.FromArgb(80, Color.SteelBlue))
            g.FillPolygon(fill, quad)
        End Using
        Using edge As New SolidBrush(Color.FromArgb(60, Color.Black))
            g.FillRectangle(edge, 0, 0, w, Edge_Top * h)
            g.FillRectangle(edge, 0, h - Edge_Bottom * h, w, Edge_Bottom * h)
            g.FillRectangle(edge, 0, 0, Edge_Left * w, h)
            g.FillRectangle(edge, w - Edge_Right * w, 0, Edge_Right * w, h)
        End Using
        g.DrawPolygon(Pens.White, quad)
        For Each p In quad
            g.FillEllipse(Brushes.Orange, p.X - 4, p.Y - 4, 8, 8)
        Next
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        Dim best As Single = Single.MaxValue
        ' The nearest corner wins wherever the press lands, so every press starts dragging some
        ' corner.
        For i = 0 To 3
            Dim p As PointF = ToScreen(Points(i))
            Dim d As Single = (p.X - e.X) ^ 2 + (p.Y - e.Y) ^ 2
            If d < best Then best = d : dragIndex = i
        Next
    End Sub

    Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
        MyBase.OnMouseMove(e)
        If dragIndex < 0 OrElse e.Button <> MouseButtons.Left Then Return
        ' The cursor maps back to texture coordinates and is clamped, so dragging outside pins the
        ' corner to the border; Math.Max(1, ...) keeps a one-pixel control from dividing by zero.
        Dim x As Single = Math.Max(0, Math.Min(1, e.X / Math.Max(1, ClientSize.Width - 1)))
        Dim y As Single = Math.Max(0, Math.Min(1, e.Y / Math.Max(1, ClientSize.Height - 1)))
        Points(dragIndex) = New PointF(x, y)
        Invalidate()
        RaiseEvent Onchange()
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        dragIndex = -1
    End Sub

End Class
