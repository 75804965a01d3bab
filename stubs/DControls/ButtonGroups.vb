' Stands in for DControls.ButtonGroupItem, SNButtonGroup and SNButtonGroupVertical, which can't be
' had. Working replacement: a row (or column) of buttons of which the user picks one.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Namespace DControls

    ''' <summary>One button of a button group or button matrix.</summary>
    Public Class ButtonGroupItem
        Public Property Text As String = ""
        Public Property Image As Image
        Public Property Tag As Object
        ''' <summary>Drawn marked, independent of the selection.</summary>
        Public Property HighLighted As Boolean

        Public Sub New()
        End Sub

        Public Sub New(text As String)
            Me.Text = text
        End Sub

        Public Sub New(text As String, image As Image)
            Me.Text = text
            Me.Image = image
        End Sub
    End Class

    ''' <summary>Buttons side by side; clicking one selects it and raises OnChangeSelectedIndex.</summary>
    Public Class SNButtonGroup
        Inherits Control

        ''' <summary>Raised when the user selects another button.</summary>
        Public Event OnChangeSelectedIndex(sender As Object, e As EventArgs)

        Private ReadOnly _items As New List(Of ButtonGroupItem)
        Private _selectedIndex As Integer = -1
        Private hotIndex As Integer = -1

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
            Size = New Size(200, 24)
        End Sub

        ''' <summary>Draws a frame around each button.</summary>
        Public Property AllowDrawControlBoxes As Boolean = True
        Public Property BackColor_GradientDown As Color = SystemColors.Control
        Public Property BackColor_GradientUp As Color = SystemColors.Control
        ''' <summary>Buttons share the whole width instead of being ButtonWidth wide.</summary>
        Public Property ButtonAutoSize As Boolean = True
        Public Property ButtonColor_Checked As Color = SystemColors.Highlight
        Public Property ButtonColor_GradientDown As Color = SystemColors.ControlLight
        Public Property ButtonColor_GradientUp As Color = SystemColors.ControlLightLight
        Public Property ButtonWidth As Integer = 96
        Public Property DrawText As Boolean = True
        Public Property IconSize As Integer = 16
        ''' <summary>Held for the callers; one button is selected at a time.</summary>
        Public Property MultiSelect As Boolean

        Public ReadOnly Property Items As List(Of ButtonGroupItem)
            Get
                Return _items
            End Get
        End Property

        ''' <summary>The selected button, -1 for none. Setting it from code raises no event.</summary>
        Public Property SelectedIndex As Integer
            Get
                Return _selectedIndex
            End Get
            Set(value As Integer)
                If _selectedIndex <> value Then _selectedIndex = value : Invalidate()
            End Set
        End Property

        ''' <summary>The bounds of button index.</summary>
        Protected Overridable Function ButtonBounds(index As Integer) As Rectangle
            Dim w As Integer = If(ButtonAutoSize, Math.Max(1, Width \ Math.Max(1, _items.Count)), ButtonWidth)
            Return New Rectangle(index * w, 0, w, Height)
        End Function

        Private Function IndexAt(p As Point) As Integer
            For i As Integer = 0 To _items.Count - 1
                If ButtonBounds(i).Contains(p) Then Return i
            Next
            Return -1
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            If Width > 0 AndAlso Height > 0 Then
                Using b As New LinearGradientBrush(ClientRectangle, BackColor_GradientUp, BackColor_GradientDown, LinearGradientMode.Vertical)
                    g.FillRectangle(b, ClientRectangle)
                End Using
            End If
            For i As Integer = 0 To _items.Count - 1
                Dim r As Rectangle = ButtonBounds(i)
                If r.Width < 2 OrElse r.Height < 2 Then Continue For
                r.Inflate(-1, -1)
                If i = _selectedIndex Then
                    Using b As New SolidBrush(ButtonColor_Checked)
                        g.FillRectangle(b, r)
                    End Using
                Else
                    Dim up As Color = If(i = hotIndex, ControlPaint.Light(ButtonColor_GradientUp), ButtonColor_GradientUp)
                    Using b As New LinearGradientBrush(r, up, ButtonColor_GradientDown, LinearGradientMode.Vertical)
                        g.FillRectangle(b, r)
                    End Using
                End If
                If AllowDrawControlBoxes Then g.DrawRectangle(SystemPens.ControlDark, r)
                If _items(i).HighLighted Then g.DrawRectangle(SystemPens.Highlight, r.X + 1, r.Y + 1, r.Width - 3, r.Height - 3)
                DrawItem(g, _items(i), r, i = _selectedIndex)
            Next
        End Sub

        Private Sub DrawItem(g As Graphics, item As ButtonGroupItem, r As Rectangle, selected As Boolean)
            Dim textRect As Rectangle = r
            Dim hasText As Boolean = DrawText AndAlso Not String.IsNullOrEmpty(item.Text)
            If item.Image IsNot Nothing Then
                Dim s As Integer = Math.Min(IconSize, Math.Min(r.Width, r.Height) - 2)
                Dim x As Integer = If(hasText, r.X + 4, r.X + (r.Width - s) \ 2)
                g.DrawImage(item.Image, x, r.Y + (r.Height - s) \ 2, s, s)
                If hasText Then textRect = New Rectangle(x + s + 2, r.Y, Math.Max(1, r.Right - x - s - 2), r.Height)
            End If
            If hasText Then
                TextRenderer.DrawText(g, item.Text, Font, textRect, If(selected, SystemColors.HighlightText, ForeColor),
                                      TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            End If
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button <> MouseButtons.Left Then Return
            Dim i As Integer = IndexAt(e.Location)
            If i >= 0 AndAlso i <> _selectedIndex Then
                _selectedIndex = i
                Invalidate()
                RaiseEvent OnChangeSelectedIndex(Me, EventArgs.Empty)
            End If
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim i As Integer = IndexAt(e.Location)
            If i <> hotIndex Then hotIndex = i : Invalidate()
        End Sub

        Protected Overrides Sub OnMouseLeave(e As EventArgs)
            MyBase.OnMouseLeave(e)
            hotIndex = -1
            Invalidate()
        End Sub

    End Class

    ''' <summary>The same buttons one below the other, each ButtonHeight high.</summary>
    Public Class SNButtonGroupVertical
        Inherits SNButtonGroup

        Public Enum ButtonGroupLayoutTypes
            XL
        End Enum

        Public Property ButtonHeight As Single = 25
        Public Property LayoutType As ButtonGroupLayoutTypes = ButtonGroupLayoutTypes.XL

        Protected Overrides Function ButtonBounds(index As Integer) As Rectangle
            Dim h As Integer = Math.Max(1, CInt(ButtonHeight))
            Return New Rectangle(0, index * h, Width, h)
        End Function

    End Class

End Namespace
