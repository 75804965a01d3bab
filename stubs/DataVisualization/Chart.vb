' Stands in for the .NET Framework's chart control (System.Windows.Forms.DataVisualization),
' which Mono leaves unimplemented. Working replacement, small: a Windows Forms control that draws
' each series' points as a line (or a filled area) scaled into the control, over plain axes.

Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Line = 3
        Area = 13
    End Enum

    Public Enum GradientStyle
        None = 0
        VerticalCenter = 4
    End Enum

    ''' <summary>The plot area of a chart.</summary>
    Public Class ChartArea
        Public Property Name As String = ""
        Public Property BackColor As Color = Color.Empty
        Public Property BorderColor As Color = Color.Empty
    End Class

    ''' <summary>A chart's legend; only held (the replacement draws no legend).</summary>
    Public Class Legend
        Public Property Name As String = ""
        Public Property Enabled As Boolean = True
    End Class

    ''' <summary>The frame around a chart; only held.</summary>
    Public Class BorderSkin
        Public Property BorderColor As Color = Color.Black
    End Class

    ''' <summary>A series' (x, y) points; a change repaints the chart that shows the series.</summary>
    Public Class DataPointCollection
        Private ReadOnly _series As Series
        Friend ReadOnly Values As New List(Of PointF)

        Friend Sub New(ByVal series As Series)
            _series = series
        End Sub

        Public Sub AddXY(ByVal x As Double, ByVal y As Double)
            Values.Add(New PointF(CSng(x), CSng(y)))
            _series.Repaint()
        End Sub

        Public Sub Clear()
            Values.Clear()
            _series.Repaint()
        End Sub
    End Class

    ''' <summary>One curve of a chart.</summary>
    Public Class Series
        Public Sub New()
            Points = New DataPointCollection(Me)
        End Sub

        Public Property Name As String = ""
        Public Property ChartArea As String = ""
        Public Property Legend As String = ""
        Public Property ChartType As SeriesChartType = SeriesChartType.Line
        Public Property Color As Color = Color.Empty
        Public Property BackGradientStyle As GradientStyle = GradientStyle.None
        Public Property BackSecondaryColor As Color = Color.Empty
        Public ReadOnly Property Points As DataPointCollection

        Friend Owner As Chart

        Friend Sub Repaint()
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub
    End Class

    ''' <summary>The series of a chart: each added one repaints the chart when its points change.</summary>
    Public Class SeriesCollection
        Inherits Collection(Of Series)
        Private ReadOnly _owner As Chart

        Friend Sub New(ByVal owner As Chart)
            _owner = owner
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Series)
            item.Owner = _owner
            MyBase.InsertItem(index, item)
            _owner.Invalidate()
        End Sub
    End Class

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Public ReadOnly Property ChartAreas As New Collection(Of ChartArea)
        Public ReadOnly Property Legends As New Collection(Of Legend)
        Public ReadOnly Property Series As SeriesCollection
        Public ReadOnly Property BorderSkin As New BorderSkin

        Public Sub New()
            Series = New SeriesCollection(Me)
            DoubleBuffered = True
            ResizeRedraw = True
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics
            Dim plot As New Rectangle(50, 10, Width - 60, Height - 35)
            If plot.Width < 10 OrElse plot.Height < 10 Then Return
            Dim area = ChartAreas.FirstOrDefault()
            If area IsNot Nothing AndAlso Not area.BackColor.IsEmpty Then
                Using b As New SolidBrush(area.BackColor)
                    g.FillRectangle(b, plot)
                End Using
            End If

            ' The range of all points; the value axis always shows zero.
            Dim all = Series.SelectMany(Function(s) s.Points.Values).ToList()
            Dim minX, maxX, minY, maxY As Single
            If all.Count > 0 Then
                minX = all.Min(Function(p) p.X) : maxX = all.Max(Function(p) p.X)
                minY = Math.Min(0, all.Min(Function(p) p.Y)) : maxY = Math.Max(0, all.Max(Function(p) p.Y))
            End If
            If maxX <= minX Then maxX = minX + 1
            If maxY <= minY Then maxY = minY + 1
            Dim ToScreen = Function(p As PointF) New PointF(plot.Left + (p.X - minX) / (maxX - minX) * plot.Width,
                                                            plot.Bottom - (p.Y - minY) / (maxY - minY) * plot.Height)

            g.SmoothingMode = SmoothingMode.AntiAlias
            For Each s In Series
                If s.Points.Values.Count < 2 Then Continue For
                Dim pts = s.Points.Values.Select(ToScreen).ToArray()
                Dim lineColor = If(s.Color.IsEmpty, ForeColor, s.Color)
                If s.ChartType = SeriesChartType.Area Then
                    Dim baseY = ToScreen(New PointF(minX, 0)).Y
                    Dim shape = {New PointF(pts(0).X, baseY)}.Concat(pts).Concat({New PointF(pts(pts.Length - 1).X, baseY)}).ToArray()
                    Using b = AreaBrush(s, lineColor, plot)
                        g.FillPolygon(b, shape)
                    End Using
                Else
                    Using p As New Pen(lineColor)
                        g.DrawLines(p, pts)
                    End Using
                End If
            Next
            g.SmoothingMode = SmoothingMode.None

            ' Plain axes: the frame of the plot area, with the ends of each range and zero.
            Dim axisColor = If(area Is Nothing OrElse area.BorderColor.IsEmpty, ForeColor, area.BorderColor)
            Using p As New Pen(axisColor), b As New SolidBrush(axisColor)
                g.DrawRectangle(p, plot)
                For Each y In {minY, 0, maxY}.Distinct()
                    Dim sy = ToScreen(New PointF(minX, y)).Y
                    g.DrawLine(p, plot.Left - 4, sy, plot.Left, sy)
                    Dim text = y.ToString("G4")
                    Dim size = g.MeasureString(text, Font)
                    g.DrawString(text, Font, b, plot.Left - 6 - size.Width, sy - size.Height / 2)
                Next
                For Each x In {minX, 0, maxX}.Distinct()
                    If x < minX OrElse x > maxX Then Continue For
                    Dim sx = ToScreen(New PointF(x, minY)).X
                    g.DrawLine(p, sx, plot.Bottom, sx, plot.Bottom + 4)
                    Dim text = x.ToString("G4")
                    Dim size = g.MeasureString(text, Font)
                    g.DrawString(text, Font, b, sx - size.Width / 2, plot.Bottom + 6)
                Next
            End Using
        End Sub

        ''' <summary>The fill of an area series: its colour, or for VerticalCenter its colour at the top
        ''' and bottom of the plot and the second colour in the middle.</summary>
        Private Shared Function AreaBrush(ByVal s As Series, ByVal fill As Color, ByVal plot As Rectangle) As Brush
            If s.BackGradientStyle <> GradientStyle.VerticalCenter OrElse s.BackSecondaryColor.IsEmpty Then Return New SolidBrush(fill)
            Dim b As New LinearGradientBrush(plot, fill, fill, LinearGradientMode.Vertical)
            Dim blend As New ColorBlend(3)
            blend.Colors = {fill, s.BackSecondaryColor, fill}
            blend.Positions = {0.0F, 0.5F, 1.0F}
            b.InterpolationColors = blend
            Return b
        End Function
    End Class

End Namespace
