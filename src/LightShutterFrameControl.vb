''' <summary>
''' Shows the four framing shutters (or barn doors) of a light's beam: top, right, bottom and left.
''' Each blade has two ends, A and B, from 0 (open) to 1 (in to the beam's centre); the user drags
''' an end, or a whole barn door, with the mouse.
''' </summary>
Public Class LightShutterFrameControl
    Inherits Control

    Public Class FrameShutter
        Public Property A As Single
        Public Property B As Single
    End Class

    Public ReadOnly Property Frames As FrameShutter() = {New FrameShutter, New FrameShutter, New FrameShutter, New FrameShutter}

    ''' <summary>
    ''' Barn doors are flat: both ends of a door move together.
    ''' </summary>
    Public Property BarnDoors As Boolean

    Public Event UserChangeFrame(ByVal sender As Object, ByVal frame As FrameShutter, ByVal index As Integer)

    Private dragIndex As Integer = -1
    Private dragEndB As Boolean

    Public Sub New()
        Size = New Size(120, 120)
        DoubleBuffered = True
        BackColor = Color.FromArgb(30, 30, 30)
    End Sub

    ''' <summary>
    ''' The ends of blade index (0 top, 1 right, 2 bottom, 3 left) in control coordinates.
    ''' </summary>
    Private Function BladeEnd(ByVal index As Integer, ByVal endB As Boolean) As PointF
        Dim w As Single = ClientSize.Width - 1, h As Single = ClientSize.Height - 1
        Dim v As Single = If(endB, Frames(index).B, Frames(index).A)
        Select Case index
            Case 0 : Return New PointF(If(endB, w, 0), v * h / 2)
            Case 1 : Return New PointF(w - v * w / 2, If(endB, h, 0))
            Case 2 : Return New PointF(If(endB, w, 0), h - v * h / 2)
            Case Else : Return New PointF(v * w / 2, If(endB, h, 0))
        End Select
    End Function

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim g As Graphics = e.Graphics
        Dim w As Single = ClientSize.Width - 1, h As Single = ClientSize.Height - 1
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        g.FillEllipse(Brushes.LightYellow, 0, 0, w, h)
        Dim corners As PointF() = {New PointF(0, 0), New PointF(w, 0), New PointF(w, h), New PointF(0, h)}
        Using blade As New SolidBrush(Color.FromArgb(200, 70, 70, 70))
            For i = 0 To 3
                ' A blade covers the band between the edge it comes from and the line A-B.
                Dim a As PointF = BladeEnd(i, False), b As PointF = BladeEnd(i, True)
                Dim edgeA As PointF = corners({0, 1, 3, 0}(i))
                Dim edgeB As PointF = corners({1, 2, 2, 3}(i))
                g.FillPolygon(blade, {edgeA, edgeB, b, a})
                g.DrawLine(Pens.White, a, b)
                g.FillEllipse(Brushes.Orange, a.X - 3, a.Y - 3, 6, 6)
                g.FillEllipse(Brushes.Orange, b.X - 3, b.Y - 3, 6, 6)
            Next
        End Using
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        Dim best As Single = Single.MaxValue
        For i = 0 To 3
            For Each endB In {False, True}
                Dim p As PointF = BladeEnd(i, endB)
                Dim d As Single = (p.X - e.X) ^ 2 + (p.Y - e.Y) ^ 2
                If d < best Then best = d : dragIndex = i : dragEndB = endB
            Next
        Next
    End Sub

    Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
        MyBase.OnMouseMove(e)
        If dragIndex < 0 OrElse e.Button <> MouseButtons.Left Then Return
        Dim w As Single = Math.Max(1, ClientSize.Width - 1), h As Single = Math.Max(1, ClientSize.Height - 1)
        Dim v As Single
        Select Case dragIndex
            Case 0 : v = e.Y / (h / 2)
            Case 1 : v = (w - e.X) / (w / 2)
            Case 2 : v = (h - e.Y) / (h / 2)
            Case Else : v = e.X / (w / 2)
        End Select
        v = Math.Max(0, Math.Min(1, v))
        Dim frame As FrameShutter = Frames(dragIndex)
        If BarnDoors OrElse Not dragEndB Then frame.A = v
        If BarnDoors OrElse dragEndB Then frame.B = v
        Invalidate()
        RaiseEvent UserChangeFrame(Me, frame, dragIndex)
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        dragIndex = -1
    End Sub

End Class
