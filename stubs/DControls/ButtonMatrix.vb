' Stands in for DControls.ButtonMatrix, which can't be had. Working replacement: a scrolling grid
' of CellCount cells, item i of Items on cell i; it reports presses, releases and the start of a
' drag of a button.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Windows.Forms

Namespace DControls

    Public Class ButtonMatrix
        Inherits ScrollableControl

        Public Enum SelectionModes
            One
        End Enum

        ''' <summary>Raised when a mouse button goes down on a cell.</summary>
        Public Event OnButtonMouseDown(sender As Object, e As MouseEventArgs, CellIndex As Integer)
        ''' <summary>Raised when a mouse button is released over a cell.</summary>
        Public Event OnButtonMouseUp(sender As Object, e As MouseEventArgs, CellIndex As Integer)
        ''' <summary>Raised when the user drags a cell that holds a button.</summary>
        Public Event BeginDrag(sender As Object, ButtonToDrag As ButtonGroupItem)

        Private ReadOnly _items As New List(Of ButtonGroupItem)
        Private selectedCell As Integer = -1
        Private pressCell As Integer = -1
        Private pressPoint As Point
        Private dragStarted As Boolean

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
            AutoScroll = True
            Size = New Size(400, 300)
        End Sub

        Public Property CellCount As Integer = 100
        Public Property CellSize As Size = New Size(48, 48)
        Public Property CornerColor As Color = Color.Red
        ''' <summary>Draws a CornerColor mark in the corner of cells that hold a button.</summary>
        Public Property DrawColorCorner As Boolean
        Public Property IconSize As Integer = 24
        Public Property SelectionMode As SelectionModes = SelectionModes.One
        ''' <summary>Draws the cell number (from 1) in each cell.</summary>
        Public Property ShowCellID As Boolean

        ''' <summary>The buttons; item i sits on cell i.</summary>
        Public ReadOnly Property Items As List(Of ButtonGroupItem)
            Get
                Return _items
            End Get
        End Property

        Private ReadOnly Property ColumnCount As Integer
            Get
                Return Math.Max(1, ClientSize.Width \ Math.Max(1, CellSize.Width))
            End Get
        End Property

        Private Function CellRect(i As Integer) As Rectangle
            Return New Rectangle(AutoScrollPosition.X + (i Mod ColumnCount) * CellSize.Width,
                                 AutoScrollPosition.Y + (i \ ColumnCount) * CellSize.Height, CellSize.Width, CellSize.Height)
        End Function

        Private Function CellAt(p As Point) As Integer
            Dim x As Integer = p.X - AutoScrollPosition.X, y As Integer = p.Y - AutoScrollPosition.Y
            If x < 0 OrElse y < 0 OrElse CellSize.Width <= 0 OrElse CellSize.Height <= 0 Then Return -1
            Dim col As Integer = x \ CellSize.Width
            If col >= ColumnCount Then Return -1
            Dim i As Integer = (y \ CellSize.Height) * ColumnCount + col
            Return If(i < CellCount, i, -1)
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim rows As Integer = (CellCount + ColumnCount - 1) \ ColumnCount
            AutoScrollMinSize = New Size(0, rows * CellSize.Height)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            For i As Integer = 0 To CellCount - 1
                Dim r As Rectangle = CellRect(i)
                If r.Bottom < 0 Then Continue For
                If r.Top > ClientSize.Height Then Exit For
                r.Inflate(-1, -1)
                If i = selectedCell Then g.FillRectangle(SystemBrushes.Highlight, r)
                g.DrawRectangle(SystemPens.ControlDark, r)
                If ShowCellID Then TextRenderer.DrawText(g, (i + 1).ToString(), Font, New Point(r.X + 1, r.Y + 1), SystemColors.GrayText)
                If i >= _items.Count OrElse _items(i) Is Nothing Then Continue For
                Dim it As ButtonGroupItem = _items(i)
                If it.Image IsNot Nothing Then
                    Dim s As Integer = Math.Min(IconSize, Math.Min(r.Width, r.Height))
                    g.DrawImage(it.Image, r.X + (r.Width - s) \ 2, r.Y + Math.Max(0, (r.Height - s - Font.Height) \ 2), s, s)
                End If
                TextRenderer.DrawText(g, it.Text, Font, New Rectangle(r.X, r.Bottom - Font.Height - 1, r.Width, Font.Height), ForeColor,
                                      TextFormatFlags.HorizontalCenter Or TextFormatFlags.EndEllipsis)
                If DrawColorCorner Then
                    Using b As New SolidBrush(CornerColor)
                        g.FillPolygon(b, New Point() {New Point(r.Right - 8, r.Top), New Point(r.Right, r.Top), New Point(r.Right, r.Top + 8)})
                    End Using
                End If
            Next
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Focus()
            pressCell = CellAt(e.Location)
            pressPoint = e.Location
            dragStarted = False
            If pressCell >= 0 Then
                selectedCell = pressCell
                Invalidate()
                RaiseEvent OnButtonMouseDown(Me, e, pressCell)
            End If
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If e.Button <> MouseButtons.Left OrElse pressCell < 0 OrElse dragStarted OrElse pressCell >= _items.Count Then Return
            Dim d As Size = SystemInformation.DragSize
            If Math.Abs(e.X - pressPoint.X) > d.Width OrElse Math.Abs(e.Y - pressPoint.Y) > d.Height Then
                dragStarted = True
                If _items(pressCell) IsNot Nothing Then RaiseEvent BeginDrag(Me, _items(pressCell))
            End If
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            Dim i As Integer = CellAt(e.Location)
            If i >= 0 AndAlso Not dragStarted Then RaiseEvent OnButtonMouseUp(Me, e, i)
            pressCell = -1
        End Sub

        Protected Overrides Sub OnScroll(se As ScrollEventArgs)
            MyBase.OnScroll(se)
            Invalidate()
        End Sub

    End Class

End Namespace
