' Stands in for DControls.VerticalEndlesMultiValueFader, which can't be had. Working replacement:
' shows a list of 0..1 values as bars; dragging up/down or turning the wheel reports a relative
' change (ScrollFader) and leaves it to the caller to set new Values.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Windows.Forms

Namespace DControls

    Public Class VerticalEndlesMultiValueFader
        Inherits Control

        ''' <summary>Raised when the user drags or turns the wheel; delta is the change in 0..1 units.</summary>
        Public Event ScrollFader(List As Object, delta As Single)

        Private _values As New List(Of Single)
        Private dragging As Boolean
        Private lastY As Integer

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
            Size = New Size(47, 260)
        End Sub

        ''' <summary>The values shown, each 0..1. Never Nothing.</summary>
        Public Property Values As List(Of Single)
            Get
                Return _values
            End Get
            Set(value As List(Of Single))
                _values = If(value, New List(Of Single))
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            g.DrawRectangle(SystemPens.ControlDark, 0, 0, Width - 1, Height - 1)
            If _values.Count = 0 Then Return
            Dim w As Single = CSng(Width - 2) / _values.Count
            Using b As New SolidBrush(If(Enabled, SystemColors.Highlight, SystemColors.ControlDark))
                For i As Integer = 0 To _values.Count - 1
                    Dim h As Integer = CInt(Math.Max(0, Math.Min(1, _values(i))) * (Height - 2))
                    g.FillRectangle(b, 1 + i * w, Height - 1 - h, Math.Max(1, w - 1), h)
                Next
            End Using
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button = MouseButtons.Left Then dragging = True : lastY = e.Y
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If Not dragging OrElse e.Y = lastY Then Return
            Dim delta As Single = CSng(lastY - e.Y) / Math.Max(1, Height)
            lastY = e.Y
            RaiseEvent ScrollFader(_values, delta)
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            dragging = False
            MyBase.OnMouseUp(e)
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            If e.Delta <> 0 Then RaiseEvent ScrollFader(_values, Math.Sign(e.Delta) * 0.01F)
        End Sub

    End Class

End Namespace
