' Stands in for DControls.ProgressFader and DControls.FaderMode, which can't be had. Working
' replacement: a horizontal bar between MinValue and MaxValue that the user drags with the mouse.
Imports System.Drawing
Imports System.Windows.Forms

Namespace DControls

    ''' <summary>How a fader shows its value. The percent modes show the value as 0..100 %.</summary>
    Public Enum FaderMode
        LeftToRight
        Horizontal_Mode
        Percent
        fmPercent
    End Enum

    Public Class ProgressFader
        Inherits UserControl

        ''' <summary>Raised on each user change; init is True for the change made by the mouse press itself.</summary>
        Public Event OnFaderChange(sender As Object, init As Boolean, e As MouseEventArgs)
        ''' <summary>Raised with OnFaderChange; NewValue is the value in hundredths.</summary>
        Public Shadows Event Scroll(sender As Object, e As ScrollEventArgs)

        Private _value As Single
        Private _caption As String = ""
        Private _valueText As String = ""
        Private dragging As Boolean
        Private dragStartX As Integer
        Private dragStartValue As Single
        Private relativeDrag As Boolean

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
            Size = New Size(150, 23)
        End Sub

        Public Property DrawShadow As Boolean
        Public Property DrawText As Boolean = True
        Public Property HighlightColor As Color = SystemColors.Highlight
        Public Property MaxValue As Single = 1
        Public Property MinValue As Single = 0
        Public Property Mode As FaderMode = FaderMode.LeftToRight
        ''' <summary>With the left button, a drag moves the value by the distance moved instead of jumping to the pointer.</summary>
        Public Property RelativeChangeLeftMouse As Boolean
        ''' <summary>Allows relative dragging at all (the right button always drags relatively then).</summary>
        Public Property RelativeChanging As Boolean

        Public Property Value As Single
            Get
                Return _value
            End Get
            Set(value As Single)
                If _value <> value Then _value = value : Invalidate()
            End Set
        End Property

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = value : Invalidate()
            End Set
        End Property

        ''' <summary>Unit text drawn after the value.</summary>
        Public Property ValueText As String
            Get
                Return _valueText
            End Get
            Set(value As String)
                _valueText = value : Invalidate()
            End Set
        End Property

        Private ReadOnly Property Fraction As Single
            Get
                If MaxValue = MinValue Then Return 0
                Return Math.Max(0, Math.Min(1, (_value - MinValue) / (MaxValue - MinValue)))
            End Get
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            Dim r As New Rectangle(0, 0, Width - 1, Height - 1)
            Dim fill As New Rectangle(1, 1, CInt((Width - 2) * Fraction), Height - 2)
            If DrawShadow Then
                Using p As New Pen(SystemColors.ControlDark)
                    g.DrawLine(p, 1, Height - 1, Width - 1, Height - 1)
                End Using
            End If
            Using b As New SolidBrush(If(Enabled, HighlightColor, SystemColors.ControlDark))
                g.FillRectangle(b, fill)
            End Using
            g.DrawRectangle(SystemPens.ControlDark, r)
            If DrawText Then
                Dim shown As String
                If Mode = FaderMode.Percent OrElse Mode = FaderMode.fmPercent Then
                    shown = (Fraction * 100).ToString("0") & " %"
                Else
                    shown = _value.ToString("0.##") & _valueText
                End If
                If _caption <> "" Then shown = _caption & " " & shown
                TextRenderer.DrawText(g, shown, Font, r, ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine)
            End If
        End Sub

        Private Function ValueAtX(x As Integer) As Single
            Dim f As Single = Math.Max(0, Math.Min(1, CSng(x) / Math.Max(1, Width - 2)))
            Return MinValue + f * (MaxValue - MinValue)
        End Function

        Private Sub UserSetValue(v As Single, init As Boolean, e As MouseEventArgs)
            v = Math.Max(Math.Min(MinValue, MaxValue), Math.Min(Math.Max(MinValue, MaxValue), v))
            If v = _value AndAlso Not init Then Return
            _value = v
            Invalidate()
            RaiseEvent OnFaderChange(Me, init, e)
            RaiseEvent Scroll(Me, New ScrollEventArgs(If(init, ScrollEventType.ThumbPosition, ScrollEventType.ThumbTrack), CInt(v * 100)))
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button <> MouseButtons.Left AndAlso e.Button <> MouseButtons.Right Then Return
            dragging = True
            dragStartX = e.X
            dragStartValue = _value
            relativeDrag = RelativeChanging AndAlso (e.Button = MouseButtons.Right OrElse RelativeChangeLeftMouse)
            If Not relativeDrag Then UserSetValue(ValueAtX(e.X), True, e)
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If Not dragging Then Return
            If relativeDrag Then
                UserSetValue(dragStartValue + (e.X - dragStartX) * (MaxValue - MinValue) / Math.Max(1, Width - 2), False, e)
            Else
                UserSetValue(ValueAtX(e.X), False, e)
            End If
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            dragging = False
            MyBase.OnMouseUp(e)
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            If e.Delta <> 0 Then UserSetValue(_value + Math.Sign(e.Delta) * (MaxValue - MinValue) / 100, False, e)
        End Sub

    End Class

End Namespace
