''' <summary>
''' Draws a grid of 512 numbered cells and lays each PatchGridItems entry over a run of consecutive
''' cells, wrapping onto following rows. The pDraw paint handler rebuilds the cell-to-item lookup as
''' it draws, and hit-testing by point or channel reads that lookup, so results reflect the most
''' recent paint. BeginUpdate suppresses painting until EndUpdate triggers a repaint. Mouse events
''' on pDraw are raised again as the control's own events. Changes to Items or to selection only
''' show after pDraw is repainted.
''' </summary>
Public Class PatchGrid

#Region "Implementation"

    ''' <summary>
    ''' Chooses the rectangle shape for one cell of an item's run, so that neighbouring cells of the
    ''' same item join without gaps.
    ''' </summary>
    Private Enum CellStyles
        FirstCell
        MiddleCell
        LastCell
        SingleCell
    End Enum

    ''' <summary>
    ''' Backing list for Items; its order is the drawing order within the unselected and selected
    ''' passes.
    ''' </summary>
    Dim _patchGridItems As New List(Of PatchGridItems)
    ''' <summary>
    ''' Maps a 0-based cell index (channel minus one) to the item drawn there; only indices 0 to 511
    ''' are written, and the array is cleared at the start of every paint.
    ''' </summary>
    Private gCellLookUp(512) As PatchGridItems
    ''' <summary>
    ''' A single flag rather than a counter, so nested BeginUpdate calls are ended by the first
    ''' EndUpdate.
    ''' </summary>
    Private m_BeginUpdate As Boolean = False

    Public Sub BeginUpdate()
        m_BeginUpdate = True
    End Sub

    Public Sub EndUpdate()
        m_BeginUpdate = False
        ' Repaints because paints skipped while the flag was set also left the lookup stale.
        pDraw.Invalidate()
    End Sub

    Sub pDraw_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pDraw.MouseDown
        ' Raises the control's own MouseDown with pDraw-relative coordinates, which GetItemAtPoint
        ' and GetCellIndexAtPoint expect.
        OnMouseDown(e)
    End Sub

    Sub pDraw_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pDraw.MouseMove
        ' Gives pDraw focus whenever the pointer moves over it.
        pDraw.Focus()
        Me.OnMouseMove(e)
    End Sub

    Private Sub pDraw_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pDraw.MouseUp
        Me.OnMouseUp(e)
    End Sub

    ''' <summary>
    ''' Turns a pDraw-relative point into a cell index by floor division and returns the item the
    ''' last paint placed there, or Nothing for an empty cell or a point off the grid.
    ''' </summary>
    Public Function GetItemAtPoint(ByVal MousePos As Point) As PatchGridItems
        Dim TopGap As Single = 0
        Dim LeftGap As Single = 0
        ' Int floors, so a negative X gives a negative column and is rejected below; with the
        ' defaults, point (60, 40) gives column Int(2.4) = 2.
        Dim XPos As Integer = Int((MousePos.X + LeftGap) / CellWidth)
        If XPos < 0 Or XPos > NumberCellsHorizontal - 1 Then Return Nothing
        Dim YPos As Integer = Int((MousePos.Y + TopGap) / CellHeight)
        If YPos > NumberRows - 1 Then Return Nothing
        ' Row-major index: (60, 40) gives row Int(1.25) = 1, so index 1 * 32 + 2 = 34, which is
        ' channel 35.
        Dim I As Integer = (YPos * NumberCellsHorizontal) + XPos
        ' The last row can extend past cell 511 when 512 isn't a multiple of the column count, so
        ' those cells are rejected here.
        If I > 511 Then Return Nothing
        If I < 0 Then Return Nothing
        Return gCellLookUp(I)
    End Function
    ''' <summary>
    ''' Channel is 1-based. Channels outside 1 to 512 return Nothing.
    ''' </summary>
    Public Function GetItemAtAddress(ByVal Channel As Integer) As PatchGridItems
        If Channel < 1 Then Return Nothing
        If Channel > 512 Then Return Nothing
        ' Converts the 1-based channel to the lookup's 0-based index, so channel 1 reads entry 0.
        Return gCellLookUp(Channel - 1)
    End Function
    ''' <summary>
    ''' Same hit-test as GetItemAtPoint but returns the 0-based cell index, or -1 off the grid,
    ''' whether or not an item occupies the cell.
    ''' </summary>
    Public Function GetCellIndexAtPoint(ByVal MousePos As Point) As Integer
        Dim TopGap As Single = 0
        Dim LeftGap As Single = 0
        Dim XPos As Integer = Int((MousePos.X + LeftGap) / CellWidth)
        If XPos < 0 Or XPos > NumberCellsHorizontal - 1 Then Return -1
        Dim YPos As Integer = Int((MousePos.Y + TopGap) / CellHeight)
        If YPos > NumberRows - 1 Then Return -1
        Dim I As Integer = (YPos * NumberCellsHorizontal) + XPos
        If I > 511 Then Return -1
        If I < 0 Then Return -1
        Return I
    End Function

    ''' <summary>
    ''' Only clears the flags; nothing is repainted here.
    ''' </summary>
    Public Sub DeSelectAll()
        For Each I As PatchGridItems In Items
            I.Selected = False
        Next
    End Sub

    Private Sub pDraw_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pDraw.Paint

        ' Returning early also skips rebuilding the lookup, so hit-tests keep the previous paint's
        ' result during an update.
        If m_BeginUpdate = True Then Exit Sub

        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        ' Clears the lookup so cells vacated since the last paint no longer report an item;
        ' DrawPatchItem refills it below.
        ReDim gCellLookUp(512)

        If ShowGrid Then
            DrawTheGrid(e.Graphics)
        End If

        If ShowAddresses Then
            DrawAddresses(e.Graphics)
        End If

        ' Unselected items are drawn first; where runs overlap, later items overwrite both the
        ' pixels and the lookup entries of earlier ones.
        For Each PatchItemi As PatchGridItems In _patchGridItems
            If PatchItemi.Selected = False Then
                DrawPatchItem(e.Graphics, PatchItemi)
            End If
        Next

        'Put selected one at the end so it usually is visible over the other rectangular objects
        For Each PatchItemi As PatchGridItems In _patchGridItems
            ' Because the selected pass runs last, a selected item also wins the lookup for any
            ' cell it shares, so clicks there find it.
            If PatchItemi.Selected Then
                ' Cells past index 511 are clipped in DrawPatchItem, as for unselected items.
                DrawPatchItem(e.Graphics, PatchItemi)
            End If
        Next

        Dim MaxXScroll As Integer = CInt(NumberCellsHorizontal * CellWidth - pDraw.Width)
        Dim MaxYScroll As Integer = CInt(NumberRows * CellHeight - pDraw.Height)
        If MaxXScroll < 0 Then MaxXScroll = 0
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.Default
    End Sub

    ''' <summary>
    ''' Draws NumberCellsHorizontal + 1 vertical and NumberRows + 1 horizontal lines, so the last
    ''' row is fully ruled even when only part of it holds channels.
    ''' </summary>
    Private Sub DrawTheGrid(ByVal Graphics As Graphics)
        Dim GridWidth As Single = NumberCellsHorizontal * CellWidth
        Dim GridHeight As Single = NumberRows * CellHeight
        Dim LeftGap As Single = 0
        Dim TopGap As Single = 0

        Dim mPen As New Pen(GridColor)
        Dim mHighLightPen As New Pen(GridColorHighLight)

        For I As Integer = 0 To NumberCellsHorizontal
            Dim X As Single = I * CellWidth - LeftGap
            Dim Y As Single = (-TopGap)
            Graphics.DrawLine(mPen, X, Y, X, Y + GridHeight)
        Next I

        For J As Integer = 0 To NumberRows
            Dim Y As Single = (J * CellHeight) - TopGap
            Dim X As Single = (-LeftGap)
            Graphics.DrawLine(mPen, X, Y, X + GridWidth, Y)
        Next J

        mHighLightPen.Dispose()
        mHighLightPen = Nothing
        mPen.Dispose()
        mPen = Nothing
    End Sub
    ''' <summary>
    ''' Numbers cells 1 upward in row-major order and stops labelling after 512, leaving the tail of
    ''' a partly filled last row blank.
    ''' </summary>
    Private Sub DrawAddresses(ByVal Graphics As Graphics)

        ' A 7-point font in the control's family, created and disposed on every paint.
        Dim AddressFont As Font = New Font(Font.FontFamily, 7, FontStyle.Regular)
        Dim TextBrush As Brush = New SolidBrush(SystemColors.InactiveCaptionText)
        Dim LeftGap As Single = 0
        Dim TopGap As Single = 0
        Dim GridAddress As Integer = 1
        For J As Integer = 0 To NumberRows - 1
            For I As Integer = 0 To NumberCellsHorizontal - 1

                If GridAddress <= 512 Then
                    Dim X As Single = I * CellWidth - LeftGap
                    Dim Y As Single = J * CellHeight - TopGap + 2
                    Dim SZ As SizeF = Graphics.MeasureString(GridAddress.ToString, AddressFont)
                    ' Centres the number horizontally in the cell.
                    Dim AddressX As Single = X + (CellWidth / 2) - (SZ.Width / 2)
                    ' Y already carries +2, so the text's bottom lands exactly on the cell's
                    ' bottom edge.
                    Dim AdressY As Single = Y + CellHeight - SZ.Height - 2
                    Graphics.DrawString(GridAddress.ToString, AddressFont, TextBrush, AddressX, AdressY)
                End If
                GridAddress += 1
            Next
        Next
        TextBrush.Dispose()
        TextBrush = Nothing
        AddressFont.Dispose()
        AddressFont = Nothing
    End Sub

    ''' <summary>
    ''' Draws each cell of the item's run, records it in the lookup, then writes the caption across
    ''' the run's first row.
    ''' </summary>
    Private Sub DrawPatchItem(ByVal Graphics As Graphics, ByVal Item As PatchGridItems)
        If Item Is Nothing Then Exit Sub
        Dim CellLeft As Single
        Dim CellTop As Single
        For I As Integer = 0 To Item.NumberOfCells - 1
            ' Cell index of the run's I-th cell; with StartByCell 30, four cells and 32 columns,
            ' cells 30 and 31 fall on row 0 and cells 32 and 33 at columns 0 and 1 of row 1.
            Dim X As Integer = I + Item.StartByCell
            ' Cells outside 0 to 511 are neither drawn nor recorded, so a run hanging past channel
            ' 512 is clipped.
            If X >= 0 And X <= 511 Then
                Dim RowIndex As Integer = Int(X / NumberCellsHorizontal)
                Dim ColumnIndex As Integer = X - (RowIndex * NumberCellsHorizontal)


                gCellLookUp(X) = Item  'Put items in lookup
                ' A one-cell run uses the single style; otherwise position in the run picks first,
                ' last or middle, which decides which ends are open.
                If Item.NumberOfCells = 1 Then
                    DrawPatchCell(CellStyles.SingleCell, Graphics, ColumnIndex, RowIndex, Item, X)
                ElseIf I = 0 Then
                    DrawPatchCell(CellStyles.FirstCell, Graphics, ColumnIndex, RowIndex, Item, X)
                ElseIf I = Item.NumberOfCells - 1 Then
                    DrawPatchCell(CellStyles.LastCell, Graphics, ColumnIndex, RowIndex, Item, X)
                Else
                    DrawPatchCell(CellStyles.MiddleCell, Graphics, ColumnIndex, RowIndex, Item, X)
                End If

            End If
        Next

        ' Row and column of the run's start cell, where the caption is placed.
        Dim D1 As Single = Int(Item.StartByCell / NumberCellsHorizontal)
        Dim D2 As Single = (Item.StartByCell - (D1 * NumberCellsHorizontal)) * CellWidth
        CellLeft = D2
        CellTop = D1 * CellHeight
        Dim Sz As SizeF = Graphics.MeasureString(Item.Text_Row2, Globals.Fonts.SmalFont)
        Dim TextBrush As New SolidBrush(ForeColor)
        Dim CellWidth2 As Single = Item.NumberOfCells * CellWidth
        Dim Uwidth As Integer = (NumberCellsHorizontal * CellWidth)
        ' Clips the caption to the grid's right edge instead of wrapping it: start 30 at 25 px
        ' gives left 750, width 100 and grid width 800, so the width becomes 50.
        If CellLeft + (CellWidth2 - 1) > Uwidth Then
            CellWidth2 = Uwidth - CellLeft
        End If

        Dim S As New StringFormat
        S.Alignment = StringAlignment.Near
        S.LineAlignment = StringAlignment.Center
        ' The 10 px left inset keeps the caption clear of the 5 px colour marker drawn at the
        ' first cell's top-left.
        Dim RECT As New Rectangle(CellLeft + 10, CellTop, CellWidth2 - 10, CellHeight)

        ' Unselected items show the fixture ID and caption on two lines; selected items show the
        ' fixture's TempDMXChan instead.
        If Item.Selected = False Then
            Dim Tx As String = "ID:" & Item.Text_Row1 & vbCrLf & Item.Text_Row2
            Graphics.DrawString(Tx, Globals.Fonts.SmalFont, TextBrush, RECT, S)
        Else
            Dim Tx As String = Item.Fixture.TempDMXChan
            Graphics.DrawString(Tx, Globals.Fonts.SmalFont, TextBrush, RECT, S)
        End If

        TextBrush.Dispose()
        TextBrush = Nothing
    End Sub

    ''' <summary>
    ''' Fills one cell with a vertical gradient and, on a run's first or single cell, adds a marker
    ''' in the item's BaseColor.
    ''' </summary>
    Private Sub DrawPatchCell(ByVal CellStyle As CellStyles, ByVal Graphics As Graphics, ByVal gColumnIndex As Integer, ByVal gRowIndex As Integer, ByVal m_PatchGridItem As PatchGridItems, ByVal Position As Integer)
        Dim LeftGap As Single = 0
        Dim TopGap As Single = 0
        Dim X As Single = gColumnIndex * CellWidth - LeftGap
        Dim Y As Single = gRowIndex * CellHeight - TopGap
        Dim VOffset As Integer = 0
        Dim R As Rectangle
        Dim ReductionV As Single = 0.8
        ' Cells shorter than 50 px keep full height; taller ones are cut to 80 percent, so the
        ' default 32 px cell is filled fully.
        If CellHeight < 50 Then ReductionV = 1
        If CellStyle = CellStyles.FirstCell Then
            R = New Rectangle(CInt(X), CInt(Y), CInt(CellWidth), CInt(CellHeight * ReductionV))
        ElseIf CellStyle = CellStyles.LastCell Then
            ' Last cells reach 1 px left and middle cells 1 px on each side, overlapping
            ' neighbours so a multi-cell run looks continuous.
            R = New Rectangle(CInt(X - 1), Y + VOffset, CInt(CellWidth + 1), CInt(CellHeight * ReductionV))
        ElseIf CellStyle = CellStyles.SingleCell Then
            R = New Rectangle(CInt(X), CInt(Y), CInt(CellWidth), CInt(CellHeight * ReductionV))
        ElseIf CellStyle = CellStyles.MiddleCell Then
            R = New Rectangle(CInt(X - 1), CInt(Y), CInt(CellWidth + 2), CInt(CellHeight * ReductionV))
        End If

        Dim fc As Single = 0.5
        Dim Color1 As Color = Color.FromArgb(80, 80, 85)
        ' The gradient's end colour is the start colour at half brightness: (80, 80, 85) becomes
        ' (40, 40, 42), since CInt rounds 42.5 to the even 42.
        Dim D1 As Color = Color.FromArgb((CInt(Color1.R * fc)), (CInt(Color1.G * fc)), (CInt(Color1.B * fc)))
        Dim Color2 As Color = SystemColors.Highlight
        Dim D2 As Color = Color.FromArgb((CInt(Color2.R * fc)), (CInt(Color2.G * fc)), (CInt(Color2.B * fc)))

        ' Selected items use the system highlight colour, fading to half its brightness, in place
        ' of the grey.
        If m_PatchGridItem.Selected Then
            Dim SelectionBrush As Drawing2D.LinearGradientBrush = New Drawing2D.LinearGradientBrush(New Point(CInt(X), CInt(Y)), New Point(CInt(X), CInt(Y + CellHeight)), Color2, D2)
            Graphics.FillRectangle(SelectionBrush, R)
            SelectionBrush.Dispose()
            SelectionBrush = Nothing
        Else
            Dim SelectionBrush2 As Drawing2D.LinearGradientBrush = New Drawing2D.LinearGradientBrush(New Point(CInt(X), CInt(Y)), New Point(CInt(X), CInt(Y + CellHeight)), Color1, D1)
            Graphics.FillRectangle(SelectionBrush2, R)
            SelectionBrush2.Dispose()
            SelectionBrush2 = Nothing
        End If

        Dim myPen As New Pen(Color.White)

        If CellStyle = CellStyles.FirstCell Then
            Using MarkerBrush As New SolidBrush(m_PatchGridItem.BaseColor)
                Graphics.FillRectangle(MarkerBrush, New Rectangle(R.Left + 2, R.Top + 2, 5, 5))
            End Using
        ElseIf CellStyle = CellStyles.SingleCell Then
            Using MarkerBrush As New SolidBrush(m_PatchGridItem.BaseColor)
                Graphics.FillRectangle(MarkerBrush, New Rectangle(R.Left + 2, R.Top + 2, 5, 5))
            End Using
        End If
        myPen.Dispose()

    End Sub

    ''' <summary>
    ''' Builds an outline with rounded corners of radius 2: a first cell rounds its left corners, a
    ''' last cell its right, a single cell all four, and a middle cell is a plain rectangle, so ends
    ''' stay open where a run continues.
    ''' </summary>
    Private Function GetPolyPoints(ByVal CellStyle As CellStyles, ByVal Rect As Rectangle) As List(Of PointF)
        Dim PointList As New List(Of PointF)
        Dim Offset As Single = 2
        Select Case CellStyle
            Case CellStyles.FirstCell
                ''Met aan het begin een punt rechts bovenop.
                PointList.Add(New PointF(Rect.Right, Rect.Top))
                PointList.Add(New PointF(Rect.Left + Offset, Rect.Top))
                Dim CircleStart As New PointF(Rect.Left + Offset, Rect.Top + Offset)
                PointList.AddRange(DrawArc(180, CircleStart, Offset))
                PointList.Add(New PointF(Rect.Left, Rect.Top + Offset))
                PointList.Add(New PointF(Rect.Left, Rect.Bottom - Offset))
                Dim CircleStart2 As New PointF(Rect.Left + Offset, Rect.Bottom - Offset)
                PointList.AddRange(DrawArc(270, CircleStart2, Offset))

                PointList.Add(New PointF(Rect.Left + Offset, Rect.Bottom))
                PointList.Add(New PointF(Rect.Right, Rect.Bottom))
            Case CellStyles.MiddleCell
                PointList.Add(New PointF(Rect.Left, Rect.Top))
                PointList.Add(New PointF(Rect.Right, Rect.Top))
                PointList.Add(New PointF(Rect.Right, Rect.Bottom))
                PointList.Add(New PointF(Rect.Left, Rect.Bottom))

            Case CellStyles.LastCell
                ''Met aan het begin een punt links onder
                PointList.Add(New PointF(Rect.Left, Rect.Bottom))
                PointList.Add(New PointF(Rect.Right - Offset, Rect.Bottom))
                Dim CircleStart2 As New PointF(Rect.Right - Offset, Rect.Bottom - Offset)
                PointList.AddRange(DrawArc(0, CircleStart2, Offset))

                PointList.Add(New PointF(Rect.Right, Rect.Bottom - Offset))
                PointList.Add(New PointF(Rect.Right, Rect.Top + Offset))
                Dim CircleStart As New PointF(Rect.Right - Offset, Rect.Top + Offset)

                PointList.AddRange(DrawArc(90, CircleStart, Offset))

                PointList.Add(New PointF(Rect.Right - Offset, Rect.Top))
                PointList.Add(New PointF(Rect.Left, Rect.Top))

            Case CellStyles.SingleCell

                PointList.Add(New PointF(Rect.Right - Offset, Rect.Top))
                PointList.Add(New PointF(Rect.Left + Offset, Rect.Top))
                Dim CircleStart As New PointF(Rect.Left + Offset, Rect.Top + Offset)

                PointList.AddRange(DrawArc(180, CircleStart, Offset))

                PointList.Add(New PointF(Rect.Left, Rect.Top + Offset))
                PointList.Add(New PointF(Rect.Left, Rect.Bottom - Offset))
                Dim CircleStart2 As New PointF(Rect.Left + Offset, Rect.Bottom - Offset)
                PointList.AddRange(DrawArc(270, CircleStart2, Offset))
                PointList.Add(New PointF(Rect.Left + Offset, Rect.Bottom))

                PointList.Add(New PointF(Rect.Right - Offset, Rect.Bottom))

                Dim CircleStart3 As New PointF(Rect.Right - Offset, Rect.Bottom - Offset)
                PointList.AddRange(DrawArc(0, CircleStart3, Offset))

                PointList.Add(New PointF(Rect.Right, Rect.Bottom - Offset))
                PointList.Add(New PointF(Rect.Right, Rect.Top + Offset))
                Dim CircleStart4 As New PointF(Rect.Right - Offset, Rect.Top + Offset)
                PointList.AddRange(DrawArc(90, CircleStart4, Offset))

        End Select

        Return PointList
    End Function

    ''' <summary>
    ''' Returns 91 points, one per degree from StartAngle to StartAngle + 90, with sine giving X and
    ''' cosine giving Y; 57.29577951308232 is degrees per radian. From 180 the arc runs from above
    ''' the centre to its left.
    ''' </summary>
    Private Function DrawArc(ByVal StartAngle As Integer, ByVal Start As PointF, ByVal offset As Single) As List(Of PointF)
        Dim PointList As New List(Of PointF)
        For I As Integer = 0 To 90
            Dim D = I + StartAngle
            Dim XX As Single = CSng(Start.X + (offset * Math.Sin(D / 57.29577951308232)))
            Dim YY As Single = CSng(Start.Y + (offset * Math.Cos(D / 57.29577951308232)))
            PointList.Add(New PointF(XX, YY))
        Next
        Return PointList
    End Function

    Private Sub pDraw_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs)
        pDraw.Invalidate()
    End Sub

    Private Sub pDraw_Scroll2(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs)
        pDraw.Invalidate()
    End Sub

    Private Sub pDraw_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles pDraw.Resize
        ' Repaints so the grid and lookup match the new size.
        pDraw.Invalidate()
    End Sub

    ''' <summary>
    ''' Ceiling of 512 / NumberCellsHorizontal: 32 columns give exactly 16 rows, while 30 give
    ''' 17.07, rounded up to 18.
    ''' </summary>
    Private ReadOnly Property NumberRows() As Integer
        Get
            Dim I As Single = 512 / NumberCellsHorizontal
            If I - Int(I) <> 0 Then
                I = Int(I) + 1
            Else
                I = Int(I)
            End If
            Return CInt(I)
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Used as a divisor for rows and cell positions, so it must be greater than zero; changing
    ''' these properties doesn't repaint by itself.
    ''' </summary>
    Public Property NumberCellsHorizontal As Integer = 32
    Public Property CellWidth As Single = 25
    Public Property CellHeight As Single = 32
    Public Property GridColor As Color = Color.FromKnownColor(KnownColor.ControlDarkDark)
    Public Property GridColorHighLight As Color = Color.FromKnownColor(KnownColor.ControlLightLight)
    Public Property AddressTextColor As Color = Color.FromKnownColor(KnownColor.ControlDarkDark)
    Public Property ShowGrid As Boolean = True
    Public Property ShowAddresses As Boolean = True
    Public ReadOnly Property Items() As List(Of PatchGridItems)
        Get
            Return _patchGridItems
        End Get
    End Property

    Private Sub pDraw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pDraw.Click

    End Sub
End Class
