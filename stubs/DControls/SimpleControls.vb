' Stands in for DControls.AlphaImgButton, SimpleLine and CommandRichTextBox, which can't be had.
' Working replacements: an image button tinted on hover and press, a plain line, and a rich text
' box that loads and saves plain-text scripts.
Imports System.Drawing
Imports System.IO
Imports System.Windows.Forms

Namespace DControls

    ''' <summary>Draws Image; a frame in MouseOverColor on hover and MouseDownColor while pressed. Click comes from Control.</summary>
    Public Class AlphaImgButton
        Inherits Control

        Private _image As Image
        Private hover As Boolean
        Private pressed As Boolean

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
            Size = New Size(16, 16)
        End Sub

        Public Property MouseDownColor As Color = Color.DarkCyan
        Public Property MouseOverColor As Color = Color.Cyan

        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(value As Image)
                _image = value : Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If _image IsNot Nothing Then e.Graphics.DrawImage(_image, ClientRectangle)
            If pressed OrElse hover Then
                Using p As New Pen(If(pressed, MouseDownColor, MouseOverColor))
                    e.Graphics.DrawRectangle(p, 0, 0, Width - 1, Height - 1)
                End Using
            End If
        End Sub

        Protected Overrides Sub OnMouseEnter(e As EventArgs)
            MyBase.OnMouseEnter(e)
            hover = True : Invalidate()
        End Sub

        Protected Overrides Sub OnMouseLeave(e As EventArgs)
            MyBase.OnMouseLeave(e)
            hover = False : pressed = False : Invalidate()
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            pressed = True : Invalidate()
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            pressed = False : Invalidate()
        End Sub

    End Class

    ''' <summary>A line across the middle of the control, optionally with a shadow and faded ends.</summary>
    Public Class SimpleLine
        Inherits Control

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
            Size = New Size(100, 10)
        End Sub

        ''' <summary>Share of the length (0..1) over which a faded end runs out.</summary>
        Public Property FadeAmount As Single
        Public Property FadeIn As Boolean
        Public Property FadeOut As Boolean
        Public Property LineColor As Color = SystemColors.Highlight
        Public Property Orientation As Orientation = Orientation.Horizontal
        Public Property Shadow As Boolean
        Public Property ShadowColor As Color = SystemColors.InactiveBorder
        Public Property ShadowOffsetX As Single = 1
        Public Property ShadowOffsetY As Single = 1

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim horizontal As Boolean = (Orientation = Orientation.Horizontal)
            Dim a As PointF = If(horizontal, New PointF(0, Height \ 2), New PointF(Width \ 2, 0))
            Dim b As PointF = If(horizontal, New PointF(Width - 1, Height \ 2), New PointF(Width \ 2, Height - 1))
            If Shadow Then DrawOne(e.Graphics, ShadowColor, New PointF(a.X + ShadowOffsetX, a.Y + ShadowOffsetY), New PointF(b.X + ShadowOffsetX, b.Y + ShadowOffsetY))
            DrawOne(e.Graphics, LineColor, a, b)
        End Sub

        Private Sub DrawOne(g As Graphics, c As Color, a As PointF, b As PointF)
            If a = b Then Return
            If (FadeIn OrElse FadeOut) AndAlso FadeAmount > 0 Then
                Using br As New Drawing2D.LinearGradientBrush(a, b, c, c)
                    Dim f As Single = Math.Min(0.5F, FadeAmount)
                    Dim blend As New Drawing2D.ColorBlend(4)
                    blend.Colors = {If(FadeIn, Color.FromArgb(0, c), c), c, c, If(FadeOut, Color.FromArgb(0, c), c)}
                    blend.Positions = {0.0F, f, 1.0F - f, 1.0F}
                    br.InterpolationColors = blend
                    Using p As New Pen(br)
                        g.DrawLine(p, a, b)
                    End Using
                End Using
            Else
                Using p As New Pen(c)
                    g.DrawLine(p, a, b)
                End Using
            End If
        End Sub

    End Class

    ''' <summary>A RichTextBox for script text; LoadFile and SaveFile read and write plain text.</summary>
    Public Class CommandRichTextBox
        Inherits RichTextBox

        ''' <summary>
        ''' Shadows, not Overrides, so this plain-text version runs only when called through a
        ''' CommandRichTextBox reference. Through a RichTextBox reference the base
        ''' RichTextBox.LoadFile runs instead, and that method reads the file as RTF by default.
        ''' SaveFile below differs from the base RichTextBox.SaveFile in the same way.
        ''' </summary>
        Public Shadows Sub LoadFile(path As String)
            Text = File.ReadAllText(path)
        End Sub

        Public Shadows Sub SaveFile(path As String)
            File.WriteAllText(path, Text)
        End Sub

    End Class

End Namespace
