''' <summary>
''' A parameter header cell that owns a row of function cells. Paint fills the background, draws the
''' parameter name and lays the function cells out left to right in 50-pixel slots. Mouse events are
''' handled for the header and then forwarded to each function cell, and a child's MustRedraw is
''' folded into the header's own flag. Paint clears MustRedraw, so the flag reports changes since
''' the last paint. ProgrammerGrid must be set before Paint, which reads its pDraw width.
''' </summary>
Public Class TProgrammerGridParameterColumn
    Inherits TProgrammerGridBase
    Public Parameter As Globals.PARAMETER_TYPES
    Public ParameterID As Integer
    Public ProgrammerGrid As ProgrammerGrid
    Public FunctionColumns As New List(Of TProgrammerGridFunctionColumn)
    Public HasDrawing As Boolean = False
    Public selected As Boolean = False

    ''' <summary>
    ''' Clears only the child cells' flags, and leaves the header's own selected flag unchanged.
    ''' </summary>
    Sub DeselectAllFunctionColumns()
        For Each cc In Me.FunctionColumns
            cc.selected = False
        Next

    End Sub

    Public Overrides Sub MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.MouseMove(sender, e)
        ' The header reacts only to the top 25 pixels of its stored rectangle.
        Dim Rectangle_1 As New Rectangle(DrawRectangle.Left, DrawRectangle.Top, DrawRectangle.Width, 25)
        If Rectangle_1.Contains(e.Location) And mouseInCell = False Then
            mouseInCell = True
            MustRedraw = True
        ElseIf Rectangle_1.Contains(e.Location) = False And mouseInCell = True Then
            mouseInCell = False
            MustRedraw = True
        End If

        ' Every child gets the move even when the header itself changed, and any child that wants
        ' a repaint marks the whole parameter column for redraw.
        For Each tf As TProgrammerGridFunctionColumn In FunctionColumns
            tf.MouseMove(sender, e)
            If tf.MustRedraw = True Then MustRedraw = True
        Next

    End Sub
    Public Overrides Sub MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        MyBase.MouseLeave(sender, e)
        Dim rectangle_1 As New Rectangle(DrawRectangle.Left, DrawRectangle.Top, DrawRectangle.Width, 25)
        If mouseInCell = True Then
            mouseInCell = False
            MustRedraw = True
        End If

        For Each tf As TProgrammerGridFunctionColumn In FunctionColumns
            tf.MouseLeave(sender, e)
            If tf.MustRedraw = True Then MustRedraw = True
        Next

    End Sub

    Public Sub Paint(ByVal g As Graphics, ByVal rc As Rectangle)
        ' Reset first, because this paint handles any pending hover-driven redraw request.
        Me.MustRedraw = False
        Me.DrawRectangle = rc

        HasDrawing = False
        Dim drawControl As Boolean = True
        ' Skipped when the cell ends left of x=175 or starts right of pDraw's width. For example,
        ' rc.Left=1000 with a width of 800 is skipped, and HasDrawing then stays False.
        If rc.Right < 175 Then drawControl = False


        If rc.Left > ProgrammerGrid.pDraw.Width Then
            drawControl = False
        End If

        If drawControl Then
            HasDrawing = True
            Dim backbrush As New SolidBrush(Color.FromArgb(25, 25, 25))
            g.FillRectangle(backbrush, rc)
            backbrush.Dispose()
            ' The bottom and right edges are drawn one pixel inside rc so they fall within the
            ' filled area.
            g.DrawLine(SystemPens.Control, New Point(rc.Left, rc.Bottom - 1), New Point(rc.Right, rc.Bottom - 1))
            g.DrawLine(SystemPens.Control, New Point(rc.Right - 1, rc.Top), New Point(rc.Right - 1, rc.Bottom))
            Dim text As String
            text = System.Enum.GetName(GetType(Globals.PARAMETER_TYPES), Parameter)
            ' ID 1 shows only the enum name and ID 2 shows the name plus ".2", while ToString
            ' always appends the ID.
            If ParameterID > 1 Then
                text = text & "." & ParameterID
            End If

            Dim stringFormat As New StringFormat()
            stringFormat.Alignment = StringAlignment.Center
            stringFormat.LineAlignment = StringAlignment.Near
            Dim Rectangle_1 As Rectangle
            Rectangle_1 = Rectangle.Inflate(rc, -2, -2)
            Dim ff As Font
            ff = Globals.Fonts.SmalFont
            If selected = True Then ff = Globals.Fonts.SmallBoldFont

            Dim ForeBrush As Brush
            ForeBrush = SystemBrushes.ControlText

            If mouseInCell Then
                ForeBrush = SystemBrushes.Highlight
                ff = Globals.Fonts.SmallBoldFontUnderline
            End If

            g.DrawString(text, ff, ForeBrush, Rectangle_1, stringFormat)

            ' Running x offset, which grows by 50 for each function cell.
            Dim int_0 As Integer = 0

            For current As Integer = 0 To FunctionColumns.Count - 1
                Dim tPGF As TProgrammerGridFunctionColumn = FunctionColumns(current)

                Dim drawingRectangle As Rectangle
                ' Cell i is placed at x = rc.Left + 50*i and y = rc.Height / 2, without adding
                ' rc.Top, with size 50x28. For example, rc.Left=200 and rc.Height=60 put the third
                ' cell at (300, 30). Cells are not clipped to rc.
                drawingRectangle = New Rectangle(rc.Left + int_0, CInt(rc.Height / 2), 50, 28)
                tPGF.Paint(g, drawingRectangle)
                int_0 += 50

            Next
        Else
            For current As Integer = 0 To FunctionColumns.Count - 1
                Dim tPGF As TProgrammerGridFunctionColumn = FunctionColumns(current)
                ' Nothing gives each child an empty rectangle, which also resets its stored hit
                ' area so hidden cells stop matching mouse positions.
                tPGF.Paint(g, Nothing)
            Next
        End If
    End Sub


    Public Overrides Function ToString() As String
        Dim text As String
        text = System.Enum.GetName(GetType(Globals.PARAMETER_TYPES), Parameter)
        text = text & "." & ParameterID
        Return text
    End Function
End Class
