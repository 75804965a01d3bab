' Draws a horizontal strip of fixed-width toggle cells on the pDraw panel inside a scrollable
' container, and lets the user check or uncheck each cell. SetSubCount must run first: it sizes
' the panel and the control and allocates the checked-state and caption arrays that painting,
' hit-testing and the query functions all index. Paint draws the background and then one cell per
' index. A left click maps the X position to a cell, flips its state and raises SubCheckedChanged.
' A right click opens a menu that sets, clears or inverts every cell and then only repaints.
Imports System.Drawing.Drawing2D

Public Class ctrSubSelector
    ''' <summary>
    ''' Raised only from a left-click toggle, carrying the cell index and its new state.
    ''' </summary>
    Public Event SubCheckedChanged(ByVal Sender As Object, ByVal SubIndex As Integer, ByVal [Checked] As Boolean)

    Private itmX As Integer = 42   ' Width of Item
    Private itmY As Integer = 18   ' Height of Item 
    ''' <summary>
    ''' Highest cell index, not the number of cells: the arrays hold mCount + 1 entries, 0 through
    ''' mCount.
    ''' </summary>
    Private mCount As Integer = 0 ' SupChildrenCount
    Private mMouseOn As Boolean = False
    Private mMouseX As Integer = 0
    Private mMouseY As Integer = 0
    Private mChecked() As Boolean
    Private mItemText() As String

    Public Sub New()

        InitializeComponent()
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint Or _
                    ControlStyles.UserPaint Or _
                    ControlStyles.ResizeRedraw Or _
                    ControlStyles.OptimizedDoubleBuffer Or _
                    ControlStyles.SupportsTransparentBackColor, True)

        InitColors()
    End Sub


    ''' <summary>
    ''' The panel is one cell wider than SubCount because cells run from 0 to SubCount inclusive.
    ''' For example, SubCount 3 gives 4 cells and a width of 42 * 4 = 168.
    ''' </summary>
    Public Sub SetSubCount(ByVal SubCount As Integer)
        mCount = SubCount
        Me.pDraw.Left = 0
        Me.pDraw.Top = 0
        Me.pDraw.Width = itmX * (SubCount + 1)
        If SubCount > 0 Then
            ' A strip narrower than the control fits in 20 pixels. A wider one gets 38, which
            ' leaves room below the cells when the container scrolls horizontally.
            If pDraw.Width < Me.Width Then
                Me.Height = 20
            Else
                Me.Height = 38
            End If

        Else
            Me.Height = 0
        End If

        ' While the horizontal scroll bar shows, the panel is kept 25 pixels shorter than the
        ' control.
        If Me.XtraScrollableControl1.HorizontalScroll.Visible = True Then
            Me.pDraw.Height = Me.Height - 25
        Else
            Me.pDraw.Height = Me.Height
        End If

        ' ReDim discards any earlier checked states, so changing the count clears every check.
        ' Captions reset to their index as text.
        ReDim mChecked(mCount)
        ReDim mItemText(mCount)
        For i As Integer = 0 To mCount
            mItemText(i) = CStr(i)
        Next
        InitColors()
        pDraw.Invalidate()
    End Sub

    ''' <summary>
    ''' Call only after SetSubCount, with Index from 0 to the current count, because the array is
    ''' sized there. The cell is not repainted here.
    ''' </summary>
    Public Sub SetSubText(ByVal Index As Integer, Text As String)
        mItemText(Index) = Text
    End Sub


    Private Sub InitColors()

    End Sub

    Private Sub pDraw_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pDraw.Paint
        DrawBackgroud(e)
        If mCount > 0 Then
            If mMouseOn = True Then
                DrawMouseOver(e)
            End If

            Dim itemBrush As LinearGradientBrush
            ' The brush spans one cell width and the panel height, so its vertical gradient
            ' repeats for every cell instead of stretching across the strip.
            itemBrush = New LinearGradientBrush(New Rectangle(0, 0, itmX, pDraw.Height), b1Color, b2Color, LinearGradientMode.Vertical)

            ' Cells are laid left to right at i * itmX. These are the same slots HitCategory
            ' divides the X position into.
            For i As Integer = 0 To mCount
                DrawItem(e.Graphics, i, New Rectangle(i * itmX, 0, itmX, itmY), itemBrush)
            Next
            itemBrush.Dispose()
        End If ' mCount > 0 then

      
    End Sub

    Private Const _borderWidth As Integer = 2
    Private active1Color As Color = SystemColors.Control
    Private active2Color As Color = SystemColors.ControlLight
    Private b1Color As Color = SystemColors.ControlLight
    Private b2Color As Color = SystemColors.ControlDark
    Private fColor As Color = SystemColors.ControlDarkDark
    Private tColor As Color = Color.FromKnownColor(KnownColor.ControlText)

    Private Sub DrawBackgroud(paintEventArgs As PaintEventArgs)
        ' Shrinks the panel rectangle by the border width on every side, so a 168 x 20 panel gives
        ' 164 x 16 starting at (2, 2).
        Dim r As Rectangle = Rectangle.Inflate(New Rectangle(0, 0, pDraw.Width, pDraw.Height), -_borderWidth, -_borderWidth)
        Dim rGrad As Rectangle = r
        Dim fillBrush As LinearGradientBrush
        fillBrush = New LinearGradientBrush(rGrad, active1Color, active2Color, LinearGradientMode.Vertical)

        GetRoundedRectPath(r, 4).Dispose()
        Dim PathGrad As GraphicsPath = GetRoundedRectPath(rGrad, 4)

        ' The rounded gradient is filled first, then a solid rectangle of the first active colour
        ' over the same inset area.
        paintEventArgs.Graphics.FillPath(fillBrush, PathGrad)
        Dim backBrush As New SolidBrush(active1Color)
        paintEventArgs.Graphics.FillRectangle(backBrush, r)
        backBrush.Dispose()
        PathGrad.Dispose()
        fillBrush.Dispose()

    End Sub


    Private Sub DrawMouseOver(e As PaintEventArgs)
    End Sub


    Private Sub DrawItem(ByVal g As Graphics, ByVal index As Integer, rect As Rectangle, itemBrush As LinearGradientBrush)
        ' Checked cells get the edge-shaded fill. Unchecked cells use the shared gradient brush
        ' owned by the paint handler.
        If mChecked(index) Then
            FillRectangle(SystemColors.ControlDarkDark, 15, rect, g, Nothing)
        Else
            g.FillRectangle(itemBrush, rect)
        End If
        Dim stringFormat As StringFormat = New StringFormat
        stringFormat.Trimming = StringTrimming.EllipsisCharacter
        stringFormat.Alignment = StringAlignment.Center
        stringFormat.LineAlignment = StringAlignment.Center
        ' A copy one pixel higher is drawn first in a dark colour, then the real text over it,
        ' which gives a shadow edge. Long captions are cut with an ellipsis and centred both ways.
        Dim rshadow = rect
        rshadow.Y -= 1
        g.DrawString(mItemText(index), Globals.Fonts.SmalFont, SystemBrushes.ControlDarkDark, rshadow, stringFormat)
        Dim solidBrush As SolidBrush = New SolidBrush(tColor)
        g.DrawString(mItemText(index), Globals.Fonts.SmalFont, solidBrush, rect, stringFormat)
        solidBrush.Dispose()
        solidBrush = Nothing
        stringFormat.Dispose()
    End Sub

    ''' <summary>
    ''' Returns True as soon as the scan finds no set entry, including when every cell is unchecked.
    ''' </summary>
    Public Function IsNothingChecked() As Boolean
        For i As Integer = 0 To mChecked.Count - 1
            If mChecked(i) = True Then
                Return False
            End If
        Next

        Return True
    End Function

    Public Function IsChecked(index As Integer) As Boolean

        ' An index past the end of the array returns False rather than throwing.
        If index <= mChecked.Count - 1 Then
            Return mChecked(index)
        Else
            Return False
        End If


    End Function

    Private Sub pDraw_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pDraw.MouseUp


        ' Passes the panel's mouse-up on to the control's own MouseUp handlers, with panel
        ' coordinates.
        MyBase.OnMouseUp(e)
        Dim lbutton_down As Boolean = (e.Button = MouseButtons.Left)
        If lbutton_down Then
            Dim num2 As Integer = Me.HitCategory(e.X)
            If num2 <> -1 Then
                Me.mChecked(num2) = Not Me.mChecked(num2)
                RaiseEvent SubCheckedChanged(Me, num2, mChecked(num2))
                Me.pDraw.Invalidate()
            End If
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            ' Shown at the screen cursor position, not at the panel-relative e coordinates.
            ContextMenuStrip1.Show(MousePosition)
        End If


    End Sub

    Private Function HitCategory(x As Integer) As Integer
        If Me.mCount <= 0 Then
            Return -1
        End If

        Dim mouseX As Integer = x
        ' mCount / (mCount * itmX) * x reduces to x / itmX, truncated. For example, x = 100 gives
        ' 100 / 42 = 2.38, so cell 2.
        Dim val As Integer = CInt(Int(CDbl(mCount) / CDbl(mCount * itmX) * mouseX))

        ' Clicks right of the last cell map past mCount and are rejected. With mCount 3, x = 170
        ' gives 4, so -1.
        If val > mCount Then
            Return -1
        End If

        Return val
    End Function

    Private Function GetRoundedRectPath(rect As Rectangle, radius As Integer) As GraphicsPath
        Dim gp As New GraphicsPath()
        ' Each corner arc is drawn in a square whose side is twice the radius. Radius 4 gives
        ' 8-pixel squares.
        Dim lDiameter As Integer = radius * 2
        ' The path runs clockwise from the top edge, alternating straight sides and 90-degree
        ' arcs, and closes back at the top-left.
        gp.AddLine(rect.Left + lDiameter, rect.Top, rect.Right - lDiameter, rect.Top)
        gp.AddArc(Rectangle.FromLTRB(rect.Right - lDiameter, rect.Top, rect.Right, rect.Top + lDiameter), -90, 90)
        gp.AddLine(rect.Right, rect.Top + lDiameter, rect.Right, rect.Bottom - lDiameter)
        gp.AddArc(Rectangle.FromLTRB(rect.Right - lDiameter, rect.Bottom - lDiameter, rect.Right, rect.Bottom), 0, 90)
        gp.AddLine(rect.Right - lDiameter, rect.Bottom, rect.Left + lDiameter, rect.Bottom)
        gp.AddArc(Rectangle.FromLTRB(rect.Left, rect.Bottom - lDiameter, rect.Left + lDiameter, rect.Bottom), 90, 90)
        gp.AddLine(rect.Left, rect.Bottom - lDiameter, rect.Left, rect.Top + lDiameter)
        gp.AddArc(Rectangle.FromLTRB(rect.Left, rect.Top, rect.Left + lDiameter, rect.Top + lDiameter), 180, 90)
        gp.CloseFigure()
        Return gp
    End Function

    Private Sub FillRectangle(color As Color, radius As Integer, rect As Rectangle, g As Graphics, Optional path As GraphicsPath = Nothing)
        ' The radius is clamped to half the height and half the width. A 42 x 18 cell with radius
        ' 15 becomes min(15, 9) = 9, then min(9, 21) = 9.
        radius = CInt(Math.Min(CDbl(radius), CDbl(rect.Height) / 2.0))
        radius = CInt(Math.Min(CDbl(radius), CDbl(rect.Width) / 2.0))
        Dim graphicsPath As GraphicsPath
        If path IsNot Nothing Then
            graphicsPath = path
        Else
            graphicsPath = New GraphicsPath()
            graphicsPath.AddRectangle(rect)
        End If
        Dim linearGradientBrush As LinearGradientBrush = New LinearGradientBrush(rect, color, Color.Transparent, 0.0F)
        Dim colorBlend As ColorBlend = New ColorBlend(3)
        colorBlend.Colors = New Color() {color, Color.Transparent, Color.Transparent, color}
        ' The horizontal pass is opaque at the left and right edges and fades to transparent over
        ' radius / width of the span. That is 9 / 42, about 0.21, at each side.
        Dim ratioX As Single = CSng(CDbl(radius) / CDbl(rect.Width))
        colorBlend.Positions = New Single() {0.0F, ratioX, 1.0F - ratioX, 1.0F}
        linearGradientBrush.InterpolationColors = colorBlend
        g.FillPath(linearGradientBrush, graphicsPath)
        ' The second pass, at 90 degrees, shades the top and bottom the same way. With ratioY 9 /
        ' 18 = 0.5, it fades from both edges to fully transparent at the middle.
        Dim linearGradientBrush2 As LinearGradientBrush = New LinearGradientBrush(rect, color, Color.Transparent, 90.0F)
        Dim colorBlend2 As ColorBlend = New ColorBlend(3)
        colorBlend2.Colors = New Color() {color, Color.Transparent, Color.Transparent, color}
        Dim ratioY As Single = CSng(CDbl(radius) / CDbl(rect.Height))
        colorBlend2.Positions = New Single() {0.0F, ratioY, 1.0F - ratioY, 1.0F}
        linearGradientBrush2.InterpolationColors = colorBlend2
        g.FillPath(linearGradientBrush2, graphicsPath)
        linearGradientBrush2.Dispose()
        linearGradientBrush.Dispose()
        ' A path passed in by the caller stays owned by the caller. Only a path built here is
        ' disposed.
        If path Is Nothing Then graphicsPath.Dispose()
    End Sub


    Private Sub SetAllToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SetAllToolStripMenuItem.Click
        ' Checks every cell including index mCount. It repaints but raises no SubCheckedChanged.
        For i As Integer = 0 To mChecked.Count - 1
            mChecked(i) = True
        Next
        Me.pDraw.Invalidate()
    End Sub

    Private Sub SetNoneToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SetNoneToolStripMenuItem.Click
        For i As Integer = 0 To mChecked.Count - 1
            mChecked(i) = False
        Next
        Me.pDraw.Invalidate()
    End Sub

    Private Sub InvertToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InvertToolStripMenuItem.Click
        For i As Integer = 0 To mChecked.Count - 1
            mChecked(i) = Not mChecked(i)
        Next
        Me.pDraw.Invalidate()
    End Sub
End Class
