' Stands in for the TriangulationHelper library (polygon triangulation).
' Working replacement: triangulates the simple polygon it is given by ear clipping, tests points
' against the triangles and finds the smallest rotated rectangle around the polygon.

Imports System.Drawing

Namespace TriangulationHelper

    Public Class Polygon
        Private ReadOnly _points As PointF()
        Private ReadOnly _triangles As New List(Of PointF())

        Public Sub New(points As PointF())
            _points = If(points, New PointF() {})
            Triangulate()
        End Sub

        ''' <summary>True when (x, y) lies inside or on the edge of one of the triangles.</summary>
        Public Function PointInPolygon(x As Single, y As Single) As Boolean
            Dim p As New PointF(x, y)
            For Each t As PointF() In _triangles
                Dim d1 As Double = Cross(t(0), t(1), p)
                Dim d2 As Double = Cross(t(1), t(2), p)
                Dim d3 As Double = Cross(t(2), t(0), p)
                If d1 >= 0 AndAlso d2 >= 0 AndAlso d3 >= 0 Then Return True
            Next
            Return False
        End Function

        ''' <summary>
        ''' The four corners of the smallest-area rectangle holding all points. One side of that
        ''' rectangle lies along an edge of the convex hull, so each hull edge is tried.
        ''' </summary>
        Public Function FindSmallestBoundingRectangle() As PointF()
            Dim hull As List(Of PointF) = ConvexHull()
            If hull.Count = 0 Then Return New PointF() {}
            Dim best As PointF() = Nothing
            Dim bestArea As Double = Double.MaxValue
            Dim edges As Integer = If(hull.Count > 2, hull.Count, 1)
            For i As Integer = 0 To edges - 1
                Dim a As PointF = hull(i)
                Dim b As PointF = hull((i + 1) Mod hull.Count)
                Dim len As Double = Math.Sqrt((b.X - a.X) ^ 2 + (b.Y - a.Y) ^ 2)
                Dim ux As Double = 1, uy As Double = 0
                If len > 0 Then ux = (b.X - a.X) / len : uy = (b.Y - a.Y) / len
                ' Project every hull point onto the edge direction (u) and its normal (v).
                Dim minU As Double = Double.MaxValue, maxU As Double = Double.MinValue
                Dim minV As Double = Double.MaxValue, maxV As Double = Double.MinValue
                For Each p As PointF In hull
                    Dim pu As Double = p.X * ux + p.Y * uy
                    Dim pv As Double = -p.X * uy + p.Y * ux
                    minU = Math.Min(minU, pu) : maxU = Math.Max(maxU, pu)
                    minV = Math.Min(minV, pv) : maxV = Math.Max(maxV, pv)
                Next
                Dim area As Double = (maxU - minU) * (maxV - minV)
                If area < bestArea Then
                    bestArea = area
                    best = New PointF() {ToXY(minU, minV, ux, uy), ToXY(maxU, minV, ux, uy),
                                         ToXY(maxU, maxV, ux, uy), ToXY(minU, maxV, ux, uy)}
                End If
            Next
            Return best
        End Function

        Private Shared Function ToXY(u As Double, v As Double, ux As Double, uy As Double) As PointF
            Return New PointF(CSng(u * ux - v * uy), CSng(u * uy + v * ux))
        End Function

        ''' <summary>Twice the signed area of triangle (a, b, c); positive when counter-clockwise.</summary>
        Private Shared Function Cross(a As PointF, b As PointF, c As PointF) As Double
            Return CDbl(b.X - a.X) * (c.Y - a.Y) - CDbl(b.Y - a.Y) * (c.X - a.X)
        End Function

        ''' <summary>Ear clipping on the polygon taken counter-clockwise.</summary>
        Private Sub Triangulate()
            Dim idx As New List(Of Integer)(Enumerable.Range(0, _points.Length))
            If idx.Count < 3 Then Return
            Dim area As Double = 0
            For i As Integer = 0 To _points.Length - 1
                Dim a As PointF = _points(i), b As PointF = _points((i + 1) Mod _points.Length)
                area += CDbl(a.X) * b.Y - CDbl(b.X) * a.Y
            Next
            If area = 0 Then Return
            If area < 0 Then idx.Reverse()

            While idx.Count > 3
                Dim clipped As Boolean = False
                For i As Integer = 0 To idx.Count - 1
                    Dim a As PointF = _points(idx((i + idx.Count - 1) Mod idx.Count))
                    Dim b As PointF = _points(idx(i))
                    Dim c As PointF = _points(idx((i + 1) Mod idx.Count))
                    If Cross(a, b, c) <= 0 Then Continue For ' reflex or flat corner
                    Dim isEar As Boolean = True
                    For Each j As Integer In idx
                        Dim p As PointF = _points(j)
                        If p = a OrElse p = b OrElse p = c Then Continue For
                        If Cross(a, b, p) >= 0 AndAlso Cross(b, c, p) >= 0 AndAlso Cross(c, a, p) >= 0 Then
                            isEar = False
                            Exit For
                        End If
                    Next
                    If isEar Then
                        _triangles.Add(New PointF() {a, b, c})
                        idx.RemoveAt(i)
                        clipped = True
                        Exit For
                    End If
                Next
                ' Not a simple polygon (or only flat corners left): drop one corner and go on.
                If Not clipped Then idx.RemoveAt(0)
            End While
            Dim last As PointF() = {_points(idx(0)), _points(idx(1)), _points(idx(2))}
            If Cross(last(0), last(1), last(2)) > 0 Then _triangles.Add(last)
        End Sub

        ''' <summary>Convex hull by the monotone chain method, counter-clockwise.</summary>
        Private Function ConvexHull() As List(Of PointF)
            Dim pts As PointF() = _points.Distinct().OrderBy(Function(p) p.X).ThenBy(Function(p) p.Y).ToArray()
            If pts.Length < 3 Then Return pts.ToList()
            Dim hull As New List(Of PointF)
            For pass As Integer = 0 To 1
                Dim start As Integer = hull.Count
                For Each p As PointF In If(pass = 0, pts, Enumerable.Reverse(pts))
                    While hull.Count >= start + 2 AndAlso Cross(hull(hull.Count - 2), hull(hull.Count - 1), p) <= 0
                        hull.RemoveAt(hull.Count - 1)
                    End While
                    hull.Add(p)
                Next
                hull.RemoveAt(hull.Count - 1)
            Next
            Return hull
        End Function
    End Class

End Namespace
