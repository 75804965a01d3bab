' Working replacement for the engine's drawing helpers (Globals.GDIHelper, Fonts, Colors) and
' MathHelper: the program's fonts and colours, rounded rectangles, arrows and a gloss fill.
Imports System.Drawing.Drawing2D

Namespace Globals

    Partial Public Class GDIHelper

        Public Class RoundedRectangle
            ' A closed path around the rectangle with corners of the given radius.
            Public Shared Function Create(r As Rectangle, radius As Integer) As GraphicsPath
                Dim p As New GraphicsPath
                Dim d = Math.Max(1, Math.Min(radius * 2, Math.Min(r.Width, r.Height)))
                p.AddArc(r.X, r.Y, d, d, 180, 90)
                p.AddArc(r.Right - d, r.Y, d, d, 270, 90)
                p.AddArc(r.Right - d, r.Bottom - d, d, d, 0, 90)
                p.AddArc(r.X, r.Bottom - d, d, d, 90, 90)
                p.CloseFigure()
                Return p
            End Function
        End Class

        Public Class GDITools
            ' Draws an arrow head at tip: two strokes of the given length, pointing along angle,
            ' spread by spread (radians) to each side.
            Public Shared Sub DrawArrow(g As Graphics, pen As Pen, tip As Point, angle As Single, length As Single, spread As Double)
                For Each a In {angle - spread, angle + spread}
                    Dim p2 As New PointF(CSng(tip.X + Math.Cos(a) * length), CSng(tip.Y + Math.Sin(a) * length))
                    g.DrawLine(pen, tip, p2)
                Next
            End Sub
        End Class

        ' A gloss: the colour fades from topStart to topEnd opacity above the split, and from
        ' bottomStart to bottomEnd below it.
        Partial Public Class MirrorGradient
            Private ReadOnly mColor As Color
            Private ReadOnly mTopStart, mTopEnd, mBottomStart, mBottomEnd As Single

            Public Sub New(baseColor As Color, topStart As Single, topEnd As Single, bottomStart As Single, bottomEnd As Single)
                mColor = baseColor
                mTopStart = topStart
                mTopEnd = topEnd
                mBottomStart = bottomStart
                mBottomEnd = bottomEnd
            End Sub

            ' split: fraction of the height above the split; alpha: overall opacity 0..255.
            Public Sub FillRectangle(g As Graphics, r As Rectangle, split As Single, alpha As Integer)
                If r.Width <= 0 OrElse r.Height <= 0 Then Return
                Dim h1 = Math.Max(1, CInt(r.Height * split))
                Dim top As New Rectangle(r.X, r.Y, r.Width, h1)
                Dim bottom As New Rectangle(r.X, r.Y + h1, r.Width, Math.Max(1, r.Height - h1))
                Using b1 As New LinearGradientBrush(top, Shade(mTopStart, alpha), Shade(mTopEnd, alpha), LinearGradientMode.Vertical),
                      b2 As New LinearGradientBrush(bottom, Shade(mBottomStart, alpha), Shade(mBottomEnd, alpha), LinearGradientMode.Vertical)
                    g.FillRectangle(b1, top)
                    g.FillRectangle(b2, bottom)
                End Using
            End Sub

            Private Function Shade(opacity As Single, alpha As Integer) As Color
                Return Color.FromArgb(CInt(Math.Max(0, Math.Min(255, opacity * alpha * 2))), mColor)
            End Function
        End Class

    End Class

    Public Module Fonts
        Public ReadOnly Property DefaultFont As New Font("Microsoft Sans Serif", 8.25F)
        Public ReadOnly Property VerySmalFont As New Font("Microsoft Sans Serif", 6.75F)
        Public ReadOnly Property SmalFont As New Font("Microsoft Sans Serif", 7.5F)
        Public ReadOnly Property SmalFontUnderline As New Font("Microsoft Sans Serif", 7.5F, FontStyle.Underline)
        Public ReadOnly Property SmallBoldFont As New Font("Microsoft Sans Serif", 7.5F, FontStyle.Bold)
        Public ReadOnly Property SmallBoldFontUnderline As New Font("Microsoft Sans Serif", 7.5F, FontStyle.Bold Or FontStyle.Underline)
        Public ReadOnly Property MidFont As New Font("Microsoft Sans Serif", 9.75F)
        Public ReadOnly Property BigFont As New Font("Microsoft Sans Serif", 12F)
    End Module

    Public Module Colors
        Private ReadOnly mRandom As New Random

        Public ReadOnly Property ApplicationBackground As Color = Color.FromArgb(45, 45, 48)
        Public ReadOnly Property GridColor As Color = Color.FromArgb(30, 30, 30)
        Public ReadOnly Property ButtonText As Color = Color.FromArgb(220, 220, 220)
        Public ReadOnly Property ButtonHover As Color = Color.FromArgb(70, 70, 75)
        Public ReadOnly Property ButtonPressed As Color = Color.FromArgb(0, 122, 204)
        Public ReadOnly Property ListBoxBackColor As Color = Color.FromArgb(37, 37, 38)
        Public ReadOnly Property ListBoxForeColor As Color = Color.FromArgb(220, 220, 220)

        ' A new bright colour on every call.
        Public ReadOnly Property RandomPatchColor As Color
            Get
                SyncLock mRandom
                    Return Color.FromArgb(mRandom.Next(64, 256), mRandom.Next(64, 256), mRandom.Next(64, 256))
                End SyncLock
            End Get
        End Property
    End Module

    Partial Public Class MathHelper
        Private Const RefreshRate As Single = 60

        Public Shared Sub Init()
        End Sub

        ' The rate a synchronised display shows: the refresh rate divided by the whole number of
        ' refreshes each frame takes.
        Public Shared Function CalculateVSyncFramerate(fps As Single) As Single
            If fps <= 0 Then Return 0
            Dim n = Math.Max(1, Math.Round(RefreshRate / fps))
            Return CSng(RefreshRate / n)
        End Function
    End Class

End Namespace
