' Stands in for DControls.ProgressFaderDoubleFeature, which can't be had. Working replacement: a
' 0..1 range fader with a left and a right handle over a list of value pairs; dragging a handle
' moves that end of every pair by the same amount.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Windows.Forms

Namespace DControls

    Public Class ProgressFaderDoubleFeature
        Inherits Control

        ''' <summary>One pair of values the fader moves, with the caller's object in Tag.</summary>
        Public Class ProgressFaderValueItem
            Public Property valueNewMin As Single
            Public Property valueNewMax As Single
            Public Property Tag As Object

            Public Sub New(min As Single, max As Single, tag As Object)
                valueNewMin = min
                valueNewMax = max
                Me.Tag = tag
            End Sub
        End Class

        ''' <summary>Raised on each user change of a handle, with the changed pairs.</summary>
        Public Event Scroll(sender As Object, Items As List(Of ProgressFaderValueItem))

        Private ReadOnly _values As New List(Of ProgressFaderValueItem)
        Private _left As Single = 0
        Private _right As Single = 1
        Private dragHandle As Integer ' 0 none, 1 left, 2 right

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
            Size = New Size(200, 32)
        End Sub

        Public ReadOnly Property Values As List(Of ProgressFaderValueItem)
            Get
                Return _values
            End Get
        End Property

        ''' <summary>Lowest left end of all pairs (or the stored left end when there are none).</summary>
        Public ReadOnly Property DisplayLeftValue As Single
            Get
                If _values.Count = 0 Then Return _left
                Dim v As Single = Single.MaxValue
                For Each i In _values
                    v = Math.Min(v, i.valueNewMin)
                Next
                Return v
            End Get
        End Property

        ''' <summary>Highest right end of all pairs (or the stored right end when there are none).</summary>
        Public ReadOnly Property DisplayRightValue As Single
            Get
                If _values.Count = 0 Then Return _right
                Dim v As Single = Single.MinValue
                For Each i In _values
                    v = Math.Max(v, i.valueNewMax)
                Next
                Return v
            End Get
        End Property

        ''' <summary>Removes all pairs and shows left..right.</summary>
        Public Sub Clear(left As Single, right As Single)
            _values.Clear()
            _left = left
            _right = right
            Invalidate()
        End Sub

        Public Sub OverwriteMinValue(v As Single)
            _left = v
            For Each i In _values
                i.valueNewMin = v
            Next
            Invalidate()
        End Sub

        Public Sub OverwriteMaxValue(v As Single)
            _right = v
            For Each i In _values
                i.valueNewMax = v
            Next
            Invalidate()
        End Sub

        Private Function XOf(v As Single) As Integer
            Return CInt(Math.Max(0, Math.Min(1, v)) * (Width - 1))
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            Dim xl As Integer = XOf(DisplayLeftValue), xr As Integer = XOf(DisplayRightValue)
            Using b As New SolidBrush(If(Enabled, SystemColors.Highlight, SystemColors.ControlDark))
                g.FillRectangle(b, Math.Min(xl, xr), 1, Math.Abs(xr - xl) + 1, Height - 2)
            End Using
            ' Each pair as a thin line near the bottom.
            For Each i In _values
                g.DrawLine(SystemPens.ControlText, XOf(i.valueNewMin), Height - 3, XOf(i.valueNewMax), Height - 3)
            Next
            g.FillRectangle(SystemBrushes.ControlText, xl - 1, 0, 3, Height)
            g.FillRectangle(SystemBrushes.ControlText, xr - 1, 0, 3, Height)
            g.DrawRectangle(SystemPens.ControlDark, 0, 0, Width - 1, Height - 1)
            Dim text As String = CInt(DisplayLeftValue * 100) & " ... " & CInt(DisplayRightValue * 100)
            TextRenderer.DrawText(g, text, Font, ClientRectangle, ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button <> MouseButtons.Left Then Return
            dragHandle = If(Math.Abs(e.X - XOf(DisplayLeftValue)) <= Math.Abs(e.X - XOf(DisplayRightValue)), 1, 2)
            MoveHandle(e.X)
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If dragHandle <> 0 Then MoveHandle(e.X)
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            dragHandle = 0
            MyBase.OnMouseUp(e)
        End Sub

        Private Sub MoveHandle(x As Integer)
            Dim v As Single = Math.Max(0, Math.Min(1, CSng(x) / Math.Max(1, Width - 1)))
            Dim changed As Boolean = False
            If dragHandle = 1 Then
                v = Math.Min(v, DisplayRightValue)
                Dim delta As Single = v - DisplayLeftValue
                If delta = 0 Then Return
                _left = v
                For Each i In _values
                    i.valueNewMin = Math.Max(0, Math.Min(i.valueNewMax, i.valueNewMin + delta))
                Next
            Else
                v = Math.Max(v, DisplayLeftValue)
                Dim delta As Single = v - DisplayRightValue
                If delta = 0 Then Return
                _right = v
                For Each i In _values
                    i.valueNewMax = Math.Min(1, Math.Max(i.valueNewMin, i.valueNewMax + delta))
                Next
            End If
            Invalidate()
            RaiseEvent Scroll(Me, _values)
        End Sub

    End Class

End Namespace
