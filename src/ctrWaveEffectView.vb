' Plots a wave effect inside the pDraw panel. The plot has a dashed centre line, eleven vertical
' grid lines, the computed curve and two markers for the cut positions. Before computing the
' curve, the paint handler writes CutLeft, CutRight and Count into the Effect object itself, so
' these settings change the effect instance shared with other code. UpdateGraphic repaints only
' the panel.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Public Class ctrWaveEffectView

    Public Effect As V3D.TFXWave
    Public Min As Single = 0.0F
    Public Max As Single = 1.0F
    Public CutLeft As Single = 0.0F
    Public CutRight As Single = 1.0F
    Public Offset As Single = 0.0F
    Public Count As Integer = 1

    Public Sub UpdateGraphic()
        pDraw.Invalidate()
    End Sub

    Private Sub pDraw_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles pDraw.Paint
        MyBase.OnPaint(e)
        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias

        Dim MyBounds As Rectangle = pDraw.Bounds
        ' MyBounds is taken from the panel's Bounds, so its Left and Top are based on the panel's
        ' location in its parent, then moved inward by 2.
        MyBounds.Inflate(-2, -2)

        Dim MyRect As New Rectangle(0, 0, pDraw.Width, pDraw.Height)
        Dim MyCenter As New Point(MyRect.Width / 2, MyRect.Height / 2)
        With e.Graphics

            Dim MyEffect = Effect
            If Not MyEffect Is Nothing Then

                Dim MyPen2 As New Pen(Color.FromArgb(0, 35, 54))
                MyPen2.DashStyle = DashStyle.Dash
                .DrawLine(MyPen2, New Point(MyRect.Left, MyRect.Height / 2), New Point(MyRect.Right, MyRect.Height / 2))

                MyPen2.Dispose()
                MyPen2 = New Pen(Color.FromArgb(0, 25, 44))

                ' i runs from 0 to 10, giving eleven lines that split the width into ten equal
                ' sections.
                For i = 0 To 10
                    Dim dx As Integer = MyBounds.Width / 10 * i + MyBounds.Left
                    .DrawLine(MyPen2, New Point(dx, 0), New Point(dx, MyRect.Height))
                Next
                MyPen2.Dispose()


                MyEffect.CutLeft = CutLeft
                MyEffect.CutRight = CutRight
                MyEffect.EffectCount = Count

                ' The curve is drawn only when at least two points exist, because DrawLines needs
                ' two or more.
                Dim calcPoints As List(Of Point) = MyEffect.ComputePointsForEditorViews(MyBounds, Min, Max, Offset)
                If calcPoints.Count > 1 Then
                    Dim MyPen As New Pen(Color.FromArgb(0, 55, 74), 6)
                    e.Graphics.SmoothingMode = SmoothingMode.HighQuality
                    ' A 6-pixel dark stroke drawn first with the thin highlight stroke over it
                    ' gives the curve an outline.
                    e.Graphics.DrawLines(MyPen, calcPoints.ToArray)
                    e.Graphics.DrawLines(SystemPens.Highlight, calcPoints.ToArray)
                    MyPen.Dispose()
                    e.Graphics.SmoothingMode = SmoothingMode.Default
                End If

                ' The −1 and +1 here, combined with the +1 in the drawing calls, put the markers
                ' at width×CutLeft and width×CutRight + 2. With a width of 200 and cuts at 0.25
                ' and 0.75, the markers fall at x = 50 and x = 152.
                Dim LeftCut As Integer = MyBounds.Width * CutLeft - 1
                Dim RightCut As Integer = MyBounds.Width * CutRight + 1
                e.Graphics.DrawLine(SystemPens.Control, LeftCut + 1, 2, LeftCut + 1, MyBounds.Height)
                e.Graphics.DrawLine(SystemPens.Control, RightCut + 1, 2, RightCut + 1, MyBounds.Height)

            End If

        End With
    End Sub

    ''' <summary>
    ''' Returns Value when xPos lies within CutLeft to CutRight, ends included, and −1 otherwise.
    ''' </summary>
    Private Function GetValue(ByVal Value As Single, ByVal xPos As Single) As Single

        If xPos < CutLeft Then Return -1
        If xPos > CutRight Then Return -1
        Return Value

    End Function

    Private Sub pDraw_Click(sender As Object, e As EventArgs) Handles pDraw.Click

    End Sub
End Class
