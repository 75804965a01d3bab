''' <summary>
''' Shows how the fixture selection tool splits the selected fixtures: the strip is cut into wings,
''' each wing into blocks; a block's shade rises along the order in which its wing runs, and with a
''' symmetric mirror every second wing runs the other way.
''' </summary>
Public Class WingsBlocksPreview
    Inherits Control

    Private WingCount As Integer = 1
    Private BlockCount As Integer = 1
    Private IsSymetricMirror As Boolean

    Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject

    Public Sub New()
        DoubleBuffered = True
    End Sub

    Public Sub SetWingCount(ByVal Count As Integer)
        WingCount = Math.Max(1, Count)
        Invalidate()
    End Sub

    Public Sub SetBlockCount(ByVal Count As Integer)
        BlockCount = Math.Max(1, Count)
        Invalidate()
    End Sub

    Public Sub SetIsSymetricMirror(ByVal Mirror As Boolean)
        IsSymetricMirror = Mirror
        Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim g As Graphics = e.Graphics
        g.Clear(If(Appearance.Options.UseBackColor, Appearance.BackColor, BackColor))
        Dim wingWidth As Single = (ClientSize.Width - 1) / CSng(WingCount)
        Dim blockWidth As Single = wingWidth / BlockCount
        For wing = 0 To WingCount - 1
            Dim reversed As Boolean = IsSymetricMirror AndAlso wing Mod 2 = 1
            For block = 0 To BlockCount - 1
                Dim order As Integer = If(reversed, BlockCount - 1 - block, block)
                Dim shade As Integer = 60 + CInt(180 * (order + 1) / BlockCount)
                Dim r As New RectangleF(wing * wingWidth + block * blockWidth, 2, blockWidth, ClientSize.Height - 5)
                Using b As New SolidBrush(Color.FromArgb(shade, shade \ 2, 0))
                    g.FillRectangle(b, r)
                End Using
                g.DrawRectangle(Pens.Black, r.X, r.Y, r.Width, r.Height)
            Next
            g.DrawRectangle(Pens.White, wing * wingWidth, 1, wingWidth, ClientSize.Height - 3)
        Next
    End Sub

End Class
