' Stands in for DControls.InputLabel, which can't be had. Working replacement: a caption and a
' number the user changes by dragging up/down, the mouse wheel, the arrow keys or by typing after
' a double-click.
Imports System.Drawing
Imports System.Windows.Forms

Namespace DControls

    Public Class InputLabel
        Inherits Control

        ''' <summary>Raised on every change the user makes (drag step, wheel, key, typed value).</summary>
        Public Event AfterChangeValue(sender As Object)
        ''' <summary>Raised once the user has finished a change (mouse released, value typed).</summary>
        Public Event AfterValueWasChanged(sender As Object)

        Private _value As Double
        Private _caption As String = ""
        Private _unitText As String = ""
        Private _decimalPlaces As Integer
        Private _indeterminate As Boolean
        Private _userText As String = ""
        Private _userDrawText As Boolean

        Private dragging As Boolean
        Private dragStartY As Integer
        Private dragStartValue As Double
        Private dragChanged As Boolean
        Private editor As TextBox

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor Or ControlStyles.Selectable, True)
            Size = New Size(80, 30)
        End Sub

        Public Property AllowChangeValueMouseUpDown As Boolean = True
        Public Property AllowInputAfterDoubleClick As Boolean = True
        Public Property CaptionAlignment As HorizontalAlignment = HorizontalAlignment.Left
        Public Property CaptionForeColor As Color = SystemColors.ControlText
        Public Property CaptionVerticalAlignment As StringAlignment = StringAlignment.Near
        Public Property Default_Unit_Imperial As String = ""
        Public Property Default_Unit_Metric As String = ""
        Public Property HideCaption As Boolean
        Public Property Increment As Single = 1
        Public Property IncrementLarge As Single = 10
        ''' <summary>Globals.InternalSize in the original (another library): held as Object.</summary>
        Public Property InternalSize As Object
        Public Property MaxValue As Single = 100
        Public Property MinValue As Single = 0
        Public Property ShowValueOnDisable As Boolean = True
        Public Property UnderlineValue As Boolean
        Public Property UseMeasurement As Boolean
        Public Property ValueAlignment As HorizontalAlignment = HorizontalAlignment.Left
        Public Property ValueBackgroundColor As Color = Color.Transparent
        Public Property ValueFont As Font = Control.DefaultFont
        Public Property ValueForeColor As Color = SystemColors.Highlight
        ''' <summary>Held for the callers; the shown value is Value itself.</summary>
        Public Property ValueOffset As Single
        Public Property ValueVerticalAlignment As StringAlignment = StringAlignment.Far

        Public Property Value As Double
            Get
                Return _value
            End Get
            Set(value As Double)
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

        Public Property UnitText As String
            Get
                Return _unitText
            End Get
            Set(value As String)
                _unitText = value : Invalidate()
            End Set
        End Property

        Public Property DecimalPlaces As Integer
            Get
                Return _decimalPlaces
            End Get
            Set(value As Integer)
                _decimalPlaces = Math.Max(0, Math.Min(15, value)) : Invalidate()
            End Set
        End Property

        Public Property Indeterminate As Boolean
            Get
                Return _indeterminate
            End Get
            Set(value As Boolean)
                _indeterminate = value : Invalidate()
            End Set
        End Property

        Public Property UserDrawText As Boolean
            Get
                Return _userDrawText
            End Get
            Set(value As Boolean)
                _userDrawText = value : Invalidate()
            End Set
        End Property

        Public Property UserText As String
            Get
                Return _userText
            End Get
            Set(value As String)
                _userText = value : Invalidate()
            End Set
        End Property

        Private ReadOnly Property Unit As String
            Get
                If UseMeasurement AndAlso _unitText = "" Then Return Default_Unit_Metric
                Return _unitText
            End Get
        End Property

        Private Function ValueText() As String
            If _userDrawText Then Return _userText
            If _indeterminate Then Return "---"
            If Not Enabled AndAlso Not ShowValueOnDisable Then Return ""
            Return _value.ToString("F" & _decimalPlaces) & Unit
        End Function

        ''' <summary>Sets a value coming from the user: clamped, rounded, and reported when it changed.</summary>
        Private Function UserSetValue(v As Double) As Boolean
            v = Math.Round(Math.Max(MinValue, Math.Min(MaxValue, v)), _decimalPlaces)
            If v = _value AndAlso Not _indeterminate Then Return False
            _indeterminate = False
            _value = v
            Invalidate()
            RaiseEvent AfterChangeValue(Me)
            Return True
        End Function

        Private Sub UserStep(steps As Integer, large As Boolean)
            Dim inc As Double = If(large, IncrementLarge, Increment)
            If UserSetValue(_value + steps * inc) Then RaiseEvent AfterValueWasChanged(Me)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim r As Rectangle = ClientRectangle
            r = New Rectangle(r.X + Padding.Left, r.Y + Padding.Top, r.Width - Padding.Horizontal, r.Height - Padding.Vertical)
            Dim valueRect As Rectangle = r
            If Not HideCaption AndAlso _caption <> "" Then
                Dim captionRect As New Rectangle(r.X, r.Y, r.Width, r.Height \ 2)
                valueRect = New Rectangle(r.X, r.Y + r.Height \ 2, r.Width, r.Height - r.Height \ 2)
                DrawText(e.Graphics, _caption, Font, If(Enabled, CaptionForeColor, SystemColors.GrayText), captionRect, CaptionAlignment, CaptionVerticalAlignment, False)
            End If
            If ValueBackgroundColor.A > 0 Then
                Using b As New SolidBrush(ValueBackgroundColor)
                    e.Graphics.FillRectangle(b, valueRect)
                End Using
            End If
            DrawText(e.Graphics, ValueText(), ValueFont, If(Enabled, ValueForeColor, SystemColors.GrayText), valueRect, ValueAlignment, ValueVerticalAlignment, UnderlineValue)
            If Focused Then ControlPaint.DrawFocusRectangle(e.Graphics, valueRect)
        End Sub

        Private Shared Sub DrawText(g As Graphics, text As String, f As Font, c As Color, r As Rectangle, h As HorizontalAlignment, v As StringAlignment, underline As Boolean)
            Using sf As New StringFormat(StringFormatFlags.NoWrap), b As New SolidBrush(c)
                sf.Alignment = If(h = HorizontalAlignment.Center, StringAlignment.Center, If(h = HorizontalAlignment.Right, StringAlignment.Far, StringAlignment.Near))
                sf.LineAlignment = v
                sf.Trimming = StringTrimming.EllipsisCharacter
                If underline Then
                    Using uf As New Font(f, f.Style Or FontStyle.Underline)
                        g.DrawString(text, uf, b, r, sf)
                    End Using
                Else
                    g.DrawString(text, f, b, r, sf)
                End If
            End Using
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Focus()
            If e.Button = MouseButtons.Left AndAlso AllowChangeValueMouseUpDown AndAlso editor Is Nothing Then
                dragging = True
                dragChanged = False
                dragStartY = e.Y
                dragStartValue = _value
            End If
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If Not dragging Then Return
            ' One increment per 2 pixels moved up; Shift uses the large increment.
            Dim steps As Integer = (dragStartY - e.Y) \ 2
            Dim inc As Double = If((ModifierKeys And Keys.Shift) = Keys.Shift, IncrementLarge, Increment)
            If UserSetValue(dragStartValue + steps * inc) Then dragChanged = True
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            If dragging Then
                dragging = False
                If dragChanged Then RaiseEvent AfterValueWasChanged(Me)
            End If
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            If AllowChangeValueMouseUpDown AndAlso e.Delta <> 0 Then UserStep(Math.Sign(e.Delta), (ModifierKeys And Keys.Shift) = Keys.Shift)
        End Sub

        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            If keyData = Keys.Up OrElse keyData = Keys.Down Then Return True
            Return MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.KeyCode = Keys.Up Then UserStep(1, e.Shift)
            If e.KeyCode = Keys.Down Then UserStep(-1, e.Shift)
            If e.KeyCode = Keys.Enter AndAlso AllowInputAfterDoubleClick Then StartEdit()
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnLostFocus(e As EventArgs)
            MyBase.OnLostFocus(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnDoubleClick(e As EventArgs)
            MyBase.OnDoubleClick(e)
            If AllowInputAfterDoubleClick Then StartEdit()
        End Sub

        Private Sub StartEdit()
            If editor IsNot Nothing Then Return
            dragging = False
            editor = New TextBox With {.Font = ValueFont, .Text = _value.ToString("F" & _decimalPlaces),
                .Bounds = New Rectangle(0, Math.Max(0, Height - ValueFont.Height - 6), Width, ValueFont.Height + 6)}
            AddHandler editor.KeyDown, AddressOf Editor_KeyDown
            AddHandler editor.LostFocus, AddressOf Editor_LostFocus
            Controls.Add(editor)
            editor.SelectAll()
            editor.Focus()
        End Sub

        Private Sub EndEdit(commit As Boolean)
            If editor Is Nothing Then Return
            Dim t As String = editor.Text.Trim()
            Dim ed As TextBox = editor
            editor = Nothing
            Controls.Remove(ed)
            ed.Dispose()
            If commit AndAlso t <> "" Then
                If Unit <> "" AndAlso t.EndsWith(Unit.Trim()) Then t = t.Substring(0, t.Length - Unit.Trim().Length)
                Dim v As Double
                If Double.TryParse(t.Replace(","c, "."c), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, v) Then
                    If UserSetValue(v) Then RaiseEvent AfterValueWasChanged(Me)
                End If
            End If
            Invalidate()
        End Sub

        Private Sub Editor_KeyDown(sender As Object, e As KeyEventArgs)
            If e.KeyCode = Keys.Enter Then e.SuppressKeyPress = True : EndEdit(True) : Focus()
            If e.KeyCode = Keys.Escape Then e.SuppressKeyPress = True : EndEdit(False) : Focus()
        End Sub

        Private Sub Editor_LostFocus(sender As Object, e As EventArgs)
            EndEdit(True)
        End Sub

    End Class

End Namespace
