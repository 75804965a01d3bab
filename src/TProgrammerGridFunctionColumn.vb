''' <summary>
''' Draws one function cell's source name and tracks whether the mouse is over it. The owning
''' parameter column calls Paint with the cell's rectangle. That rectangle is stored as
''' DrawRectangle and later used as the hit area by MouseMove and MouseLeave. A change in hover
''' state sets MustRedraw so the owner knows to repaint, and Paint itself never clears that flag.
''' </summary>
Public Class TProgrammerGridFunctionColumn
    Inherits TProgrammerGridBase
    Public ParameterColumn As TProgrammerGridParameterColumn
    Public SourceName As String
    Public SourceType As V3D.TSource_DMX
    Public selected As Boolean

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub Paint(ByVal g As Graphics, rectangle_1 As Rectangle)
        MyBase.DrawRectangle = rectangle_1
        ' An empty rectangle (the owner passes Nothing when off-screen) is still stored first, so
        ' later hover tests use a zero-width area that contains no point.
        If rectangle_1.IsEmpty = False Then
            Dim text As String = SourceName
            Dim stringFormat As New StringFormat
            stringFormat.Alignment = StringAlignment.Center
            stringFormat.LineAlignment = StringAlignment.Far

            Dim ff As Font
            ff = Globals.Fonts.SmalFont
            If selected = True Then ff = Globals.Fonts.SmallBoldFont

            Dim ForeBrush As Brush
            ForeBrush = SystemBrushes.ControlText

            ' Hover switches the colour and underlines the text, and keeps boldness from selection
            ' by picking the matching underlined font.
            If mouseInCell Then
                ForeBrush = SystemBrushes.Highlight
                ff = Globals.Fonts.SmalFontUnderline
                If selected Then ff = Globals.Fonts.SmallBoldFontUnderline
            End If

            g.DrawString(text, ff, ForeBrush, MyBase.DrawRectangle, stringFormat)
        End If


    End Sub
    Public Overrides Function ToString() As String
        Return SourceName
    End Function

    Public Overrides Sub MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.MouseMove(sender, e)
        ' The hit area uses the stored left, top and width but a fixed height of 30, while the
        ' owner paints cells 28 tall, so a point up to two pixels below the cell still counts as
        ' inside.
        Dim Rectangle_1 As New Rectangle(MyBase.DrawRectangle.Left, MyBase.DrawRectangle.Top, MyBase.DrawRectangle.Width, 30)
        ' MustRedraw is set only when the hover state flips, so repeated moves inside or outside
        ' the cell leave it alone.
        If Rectangle_1.Contains(e.Location) And mouseInCell = False Then
            mouseInCell = True
            MustRedraw = True
        ElseIf Rectangle_1.Contains(e.Location) = False And mouseInCell = True Then
            mouseInCell = False
            MustRedraw = True
        End If
    End Sub
    Public Overrides Sub MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        MyBase.MouseLeave(sender, e)
        Dim rectangle_1 As New Rectangle(MyBase.DrawRectangle.Left, MyBase.DrawRectangle.Top, MyBase.DrawRectangle.Width, 30)
        ' Leaving the control always ends the hover, whatever the last position was.
        If mouseInCell = True Then
            mouseInCell = False
            MustRedraw = True
        End If
    End Sub
End Class
