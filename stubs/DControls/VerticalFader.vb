' Stands in for DControls.VerticalFader, which can't be had. Working replacement: a vertical 0..1
' fader with a knob the user drags (or moves with the wheel), with an upright text beside it.
Imports System.Drawing
Imports System.Windows.Forms

Namespace DControls

    Public Class VerticalFader
        Inherits Control

        ''' <summary>Raised when the user moves the knob; nValue is the new value 0..1.</summary>
        Public Event OnChangeValue(sender As Object, nValue As Single)

        Private _value As Single
        Private _verticalText As String = ""
        Private dragging As Boolean

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
            Size = New Size(40, 200)
        End Sub

        Public Property FaderBackgrounImage As Image
        Public Property Knob_Height As Integer = 32
        Public Property Knob_Image As Image
        Public Property Knob_Width As Integer = 25

        Public Property Value As Single
            Get
                Return _value
            End Get
            Set(value As Single)
                If _value <> value Then _value = value : Invalidate()
            End Set
        End Property

        Public Property VerticalText As String
            Get
                Return _verticalText
            End Get
            Set(value As String)
                _verticalText = value : Invalidate()
            End Set
        End Property

        Private ReadOnly Property Travel As Integer
            Get
                Return Math.Max(1, Height - Knob_Height)
            End Get
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            If FaderBackgrounImage IsNot Nothing Then g.DrawImage(FaderBackgrounImage, ClientRectangle)
            Dim cx As Integer = Width \ 2
            g.FillRectangle(SystemBrushes.ControlDarkDark, cx - 2, Knob_Height \ 2, 4, Travel)
            If _verticalText <> "" Then
                Dim state = g.Save()
                g.TranslateTransform(0, Height)
                g.RotateTransform(-90)
                Using b As New SolidBrush(ForeColor), sf As New StringFormat With {.LineAlignment = StringAlignment.Center}
                    g.DrawString(_verticalText, Font, b, New RectangleF(2, 0, Height - 4, Math.Max(1, cx - 3)), sf)
                End Using
                g.Restore(state)
            End If
            Dim y As Integer = CInt((1 - Math.Max(0, Math.Min(1, _value))) * Travel)
            Dim knob As New Rectangle(cx - Knob_Width \ 2, y, Knob_Width, Knob_Height)
            If Knob_Image IsNot Nothing Then
                g.DrawImage(Knob_Image, knob)
            Else
                g.FillRectangle(SystemBrushes.ControlLight, knob)
                g.DrawRectangle(SystemPens.ControlDark, knob)
                g.DrawLine(SystemPens.ControlText, knob.Left + 2, knob.Top + Knob_Height \ 2, knob.Right - 2, knob.Top + Knob_Height \ 2)
            End If
        End Sub

        Private Sub UserSetValue(v As Single)
            v = Math.Max(0, Math.Min(1, v))
            If v = _value Then Return
            _value = v
            Invalidate()
            RaiseEvent OnChangeValue(Me, v)
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button = MouseButtons.Left Then dragging = True : UserSetValue(1 - CSng(e.Y - Knob_Height \ 2) / Travel)
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If dragging Then UserSetValue(1 - CSng(e.Y - Knob_Height \ 2) / Travel)
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            dragging = False
            MyBase.OnMouseUp(e)
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            If e.Delta <> 0 Then UserSetValue(_value + Math.Sign(e.Delta) * 0.01F)
        End Sub

    End Class

End Namespace
