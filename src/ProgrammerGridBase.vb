' Models one row of a programmer grid per sub-fixture, and the cells in that row, each tied to a
' function column. The grid's paint pass calls PaintRowHeader and PaintRow for each row. PaintRow
' walks the grid's parameter columns and their function columns left to right and looks up the
' matching cell. It then paints that cell, clears its DrawRectangle if it is off-screen, or fills
' a dark placeholder when there is no cell. GetCellAtPoint and RowHeaderRectangle read the
' rectangles stored during painting, so hit-testing only reflects the most recent paint. When a
' cell paints a color value, it asks its row for a mixed color built from the color features of
' the sub-fixture or its parent fixture tree.
Imports Globals

Public Class TProgrammerGridRow

    Inherits TProgrammerGridBase

    Public SubFixture As V3D.TSubFixture
    Public ProgrammerGrid As ProgrammerGrid
    Public CountSubFixtures As Integer ' only fill in grouped mode ( view by fixtures tyoes)
    Public Cells As New List(Of TProgrammerGridCell)

    ''' <summary>
    ''' Set only by PaintRowHeader, and only when SubFixture is set, so it stays empty until the
    ''' first header paint.
    ''' </summary>
    Private MyRowHeaderRectangle As Rectangle

    Public ReadOnly Property RowHeaderRectangle As Rectangle
        Get
            Return MyRowHeaderRectangle
        End Get
    End Property

    Public Sub DeSelectAllCells()
        For Each Cell As TProgrammerGridCell In Cells
            Cell.Selected = False
        Next
    End Sub


    ''' <summary>
    ''' Matches columns by object identity, so a cell bound to a different column object with the
    ''' same source and parameter is left unchanged.
    ''' </summary>
    Public Sub SelectCell(Column As TProgrammerGridFunctionColumn, SelectState As Boolean)
        For Each Cell As TProgrammerGridCell In Cells
            If Cell.Column Is Column Then
                Cell.Selected = SelectState
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds the label in a fixed order: fixture identifier, then the sub-fixture part, then the
    ''' fixture name or user position. Example: Identifier mode, FixtureID 12, SubFixID 2, no
    ''' sub-fixture name and FixtureName display give "ID:12  Sub: 2  " followed by the name.
    ''' </summary>
    Public Sub PaintRowHeader(ByVal g As Graphics, rc As Rectangle)
        If SubFixture Is Nothing Then Exit Sub
        MyRowHeaderRectangle = rc
        Dim sFixtureIdent As String = ""

        Select Case GlobalSettings.setting_Programmer.ProgrammerFixtureIdentType
            Case TSetting_Programmer.PROGRAMMER_FIXTURE_ID_TYPES.DMX_Address

                ' In view-by-fixture-types mode no address is shown; other modes prefix the
                ' parent's DMX start address in braces.
                If Me.ProgrammerGrid.ProgrammerViewMode = ProgrammerGrid.ProgrammerViewModes.ViewByFixtureTypes Then
                    sFixtureIdent = ""
                Else
                    sFixtureIdent += "{" & SubFixture.ParentFixture.DMXStartAddressText & "}  "
                End If

            Case TSetting_Programmer.PROGRAMMER_FIXTURE_ID_TYPES.Identifier
                ' A FixtureID of 0 or less adds no ID prefix.
                If SubFixture.ParentFixture.FixtureID > 0 Then
                    sFixtureIdent += "ID:" & SubFixture.ParentFixture.FixtureID & "  "
                End If
        End Select


        Dim sSubfixtureName As String = SubFixture.GetSubFixtureName

        ' A SubFixID of 0 adds no "Sub:" part. A named sub-fixture is appended without trailing
        ' spaces, and the name block below is then skipped.
        If SubFixture.SubFixID > 0 Then
            If sSubfixtureName = "" Then
                sFixtureIdent += "Sub: " & SubFixture.SubFixID & "  "
            Else
                sFixtureIdent += "Sub: " & sSubfixtureName
            End If
        End If

        If sSubfixtureName = "" Then
            If GlobalSettings.setting_Programmer.DisplayType = TSetting_Programmer.DISPLAY_TYPES.FixtureName Then


                If Me.ProgrammerGrid.ProgrammerViewMode = ProgrammerGrid.ProgrammerViewModes.ViewByFixtureTypes Then
                    ' Grouped rows prefix the count, so CountSubFixtures 4 gives "4x   " followed
                    ' by the fixture name.
                    sFixtureIdent += CountSubFixtures & "x   " & SubFixture.ParentFixture.Name
                Else
                    sFixtureIdent += SubFixture.ParentFixture.Name
                End If

            ElseIf GlobalSettings.setting_Programmer.DisplayType = TSetting_Programmer.DISPLAY_TYPES.UserPositions Then
                ' An empty user position falls back to the fixture name.
                If SubFixture.ParentFixture.UserPosition = "" Then
                    sFixtureIdent += SubFixture.ParentFixture.Name
                Else
                    sFixtureIdent += SubFixture.ParentFixture.UserPosition
                End If
            End If
        End If

        Dim sf As New StringFormat
        sf.Alignment = StringAlignment.Near
        sf.LineAlignment = StringAlignment.Center
        sf.FormatFlags = StringFormatFlags.LineLimit
        ' Shrinks the box by 2 on each side, so a 100x24 header at (0,0) draws text in (2,2)
        ' 96x20. LineLimit hides any line that would only partly fit.
        Dim rcT As RectangleF = Rectangle.Inflate(rc, -2, -2)
        g.DrawString(sFixtureIdent, Fonts.MidFont, SystemBrushes.ControlText, rcT, sf)

        Dim rcB As Rectangle = rc
        rcB.Inflate(-1, 0)

    End Sub

    ''' <summary>
    ''' Returns the first cell whose last painted rectangle contains the point. Skipped cells have
    ''' an empty rectangle and never match.
    ''' </summary>
    Public Function GetCellAtPoint(p As Point) As TProgrammerGridCell

        For Each cell In Me.Cells
            If cell.DrawRectangle.Contains(p) Then

                Return cell


            End If

        Next


        Return Nothing
    End Function


    Public Sub PaintRow(ByVal g As Graphics, rc As Rectangle)
        ' Recorded before the null check, so the row rectangle is kept even when nothing is drawn.
        DrawRectangle = rc
        If Me.ProgrammerGrid Is Nothing Then Exit Sub

        Dim iHscroll = Me.ProgrammerGrid.HScrollBar1.Value

        For iParameterColumn = 0 To Me.ProgrammerGrid.list_ParameterColumn.Count - 1
            Dim ParameterColumn As TProgrammerGridParameterColumn = Me.ProgrammerGrid.list_ParameterColumn(iParameterColumn)

            ' Running x offset inside the parameter column, advanced by each function column's
            ' width. With widths 50 and 60, the second cell starts 50 pixels right of the column's
            ' left edge.
            Dim iFunctionColumn As Integer = 0
            For jFunctionColumn = 0 To ParameterColumn.FunctionColumns.Count - 1

                Dim FunctionColumn As TProgrammerGridFunctionColumn = ParameterColumn.FunctionColumns(jFunctionColumn)
                Dim cell As TProgrammerGridCell = GetCell(FunctionColumn)

                If cell IsNot Nothing Then
                    ' The cell size is fixed at 50 by 24, while the horizontal step comes from the
                    ' column's own width.
                    Dim rCell As New Rectangle(ParameterColumn.DrawRectangle.Left + iFunctionColumn, rc.Top, 50, 24)
                    Dim bPaintCell As Boolean = True

                    ' Cells starting past the drawing surface, or ending left of x = 175, are
                    ' skipped. Skipped cells get an empty DrawRectangle.
                    If rCell.Left > ProgrammerGrid.pDraw.Width Then bPaintCell = False
                    If rCell.Right < 175 Then bPaintCell = False

                    If bPaintCell Then
                        cell.Paint(g, rCell)
                    Else
                        cell.DrawRectangle = Rectangle.Empty
                    End If
                Else
                    ' Columns where this row has no cell get a dark fill, drawn even off-screen.
                    ' No cell rectangle is updated in this case.
                    Dim rCell As New Rectangle(ParameterColumn.DrawRectangle.Left + iFunctionColumn, rc.Top, 50, 24)
                    Using brEmpty As New SolidBrush(Color.FromArgb(21, 21, 21))
                        g.FillRectangle(brEmpty, rCell)
                    End Using
                End If

                iFunctionColumn += FunctionColumn.DrawRectangle.Width

            Next

        Next

    End Sub

    ''' <summary>
    ''' Returns a new array in Cells order, or an empty array when no cell is selected.
    ''' </summary>
    Public Function GetSelectedCells() As TProgrammerGridCell()
        Dim RList As New List(Of TProgrammerGridCell)
        For i = 0 To Me.Cells.Count - 1
            If Me.Cells(i).Selected Then
                RList.Add(Cells(i))
            End If
        Next
        Return RList.ToArray

    End Function

    ''' <summary>
    ''' Needs SubFixture and its ParentFixture to be set; otherwise the call throws.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return Me.SubFixture.ParentFixture.ToString
    End Function

    ''' <summary>
    ''' Declared without an As clause, so it returns Object and the caller's typed assignment relies
    ''' on implicit conversion. A cell matches on source name plus parameter ID rather than column
    ''' identity, and the first match wins.
    ''' </summary>
    Private Function GetCell(FunctionColumn As TProgrammerGridFunctionColumn)
        For Each cell In Cells

            Dim bIsCellWithSameParameterType As Boolean = False

            bIsCellWithSameParameterType = cell.Column.SourceName = FunctionColumn.SourceName

            If bIsCellWithSameParameterType Then
                If cell.Column.ParameterColumn.ParameterID = FunctionColumn.ParameterColumn.ParameterID Then
                    Return cell
                End If

            End If


        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' First gathers the color features of this row's sub-fixture. Only if that yields none does it
    ''' scan the sub-fixtures of the parent fixture and its child fixtures.
    ''' </summary>
    Public Function GetColorMix(ParameterID As Integer) As Color


        Dim ListSubFixtures As New List(Of V3D.TSubFixture)
        Dim NullFixture As V3D.Objects.TFixture = SubFixture.ParentFixture
        Dim FixtureList As New List(Of V3D.Objects.TFixture)
        FixtureList.Add(NullFixture)
        FixtureList.AddRange(NullFixture.GetChildFixtures(False))

        Dim ColorFeatures As New List(Of V3D.TBaseFeature)
        If Me.SubFixture IsNot Nothing Then
            ColorFeatures.AddRange(Me.SubFixture.GetFeatureList(Globals.PARAMETER_TYPES.Color, False))
        End If
        If ColorFeatures.Count = 0 Then

            For Each f In FixtureList
                For Each sf In f.SubFixtures
                    ColorFeatures.AddRange(sf.GetFeatureList(Globals.PARAMETER_TYPES.Color, False))
                    ' Exit For leaves only the inner loop. Since the count is already above zero,
                    ' each remaining fixture's first sub-fixture also has its features added.
                    If ColorFeatures.Count > 0 Then Exit For
                Next
            Next
        End If

        Return V3D.ColorFeatureAdapter.GetParameterColor(ColorFeatures)

    End Function

    ''' <summary>
    ''' An amount of 0 gives start and 1 gives end; Lerp(10, 20, 0.25) returns 12.5.
    ''' </summary>
    Private Function Lerp(start As Single, [end] As Single, ByVal amount As Single) As Single
        Return (start + amount * ([end] - start))
    End Function

End Class


''' <summary>
''' A single grid cell holding a parameter's display text, its DMX source and the marker flags that
''' Paint draws.
''' </summary>
Public Class TProgrammerGridCell

    Inherits TProgrammerGridBase
    Public Column As TProgrammerGridFunctionColumn
    Public Row As TProgrammerGridRow

    Public ValueText As String = ""
    Public Source As V3D.TSource_DMX
    Public Image As Image = Nothing
    Public Value As Single = 0

    Public CanStore As Boolean = False
    Public HasEffect As Boolean = False
    Public DelayPoint As Single = 0

    Public Selected As Boolean = False
    ''' <summary>
    ''' Translucent highlight brush (alpha 100), created once per cell and reused for every paint.
    ''' </summary>
    Private sbs As New SolidBrush(Color.FromArgb(100, SystemColors.Highlight))

    ''' <summary>
    ''' Draws in layers: value background, border, selection overlay, then the text and markers. The
    ''' last two appear only when ValueText is not empty.
    ''' </summary>
    Public Sub Paint(g As Graphics, rc As Rectangle)
        DrawRectangle = rc
        If Me.ValueText <> "" Then
            Using brValue As New SolidBrush(Color.FromArgb(100, 70, 70, 70))
                g.FillRectangle(brValue, rc)
            End Using

        End If

        g.DrawRectangle(SystemPens.Control, rc)

        If Me.Selected Then
            g.FillRectangle(sbs, rc)
        End If

        If Me.ValueText <> "" Then

            Dim sVal As String = Me.ValueText

            If HasEffect Then
                sVal = ValueText
            End If

            Dim sf As StringFormat
            sf = New StringFormat
            sf.Alignment = StringAlignment.Center
            ' Text is centered horizontally and anchored to the bottom, leaving the top band for
            ' the color strip or phase line.
            sf.LineAlignment = StringAlignment.Far
            g.DrawString(sVal, Fonts.SmalFont, SystemBrushes.ControlText, rc, sf)


            If Image IsNot Nothing Then

                Dim rImage As New Rectangle(rc.Left + 1, rc.Top + 1, 8, 8)
                g.DrawImage(Image, rImage)
            End If

            Dim bColorMix As Boolean = False
            ' Color cells without an effect get a 6-pixel strip across the top instead of the
            ' phase line. In a 50-wide cell the strip is 48 wide, starting at Left + 1.
            If Me.Column.ParameterColumn.Parameter = Globals.PARAMETER_TYPES.Color And sVal <> "" And Not HasEffect Then


                Dim r As New Rectangle(rc.Left + 1, rc.Top + 1, rc.Width - 2, 6)
                Dim c As Color = Me.Row.GetColorMix(Me.Column.ParameterColumn.ParameterID)
                Using brColor As New SolidBrush(c)
                    g.FillRectangle(brColor, r)
                End Using
                bColorMix = True
            Else
                If GlobalSettings.setting_Programmer.ShowPhaseInfo Then
                    Dim r As Rectangle
                    ' The phase line runs from Left + 30 to Right - 5 at Top + 6.
                    r = Rectangle.FromLTRB(rc.Left + 30, rc.Top + 6, rc.Right - 5, rc.Top + 7)
                    Using pPhase As New Pen(Color.FromArgb(100, 200, 200))
                        g.DrawLine(pPhase, r.Left, r.Top, r.Right, r.Top)

                        ' DelayPoint places a tick along that line. For a cell at Left 0 and width
                        ' 50, the line spans 30 to 45, so DelayPoint 0.5 puts the tick at x 37.5.
                        ' A value of 0 puts it at the left end and 1 at the right end.
                        Dim x = r.Width * Me.DelayPoint + r.Left
                        g.DrawLine(pPhase, x, r.Top - 1, x, r.Bottom + 1)
                    End Using
                End If

            End If

            ' Storable cells get a red "S" near the bottom-left corner.
            If CanStore Then
                Dim rSavable As New Rectangle(rc.Left + 1, rc.Bottom - 15, 4, 4)
                g.DrawString("S", Fonts.VerySmalFont, Brushes.Red, rSavable.Left, rSavable.Top)
            End If

            ' Effect cells get an "fx" marker. Otherwise a "d" marker appears only when phase info
            ' is shown and no color strip was drawn.
            If HasEffect Then

                Dim r As New Rectangle(rc.Left + 6, rc.Bottom - 5, 4, 4)
                g.DrawString("fx", Fonts.VerySmalFont, SystemBrushes.Highlight, rc.Left + 18, rc.Top)
            Else


                If bColorMix = False Then

                    If GlobalSettings.setting_Programmer.ShowPhaseInfo Then
                        Dim r As New Rectangle(rc.Left + 6, rc.Bottom - 5, 4, 4)
                        g.DrawString("d", Fonts.VerySmalFont, SystemBrushes.Highlight, rc.Left + 20, rc.Top)
                    End If

                End If

            End If



        End If

    End Sub

    ''' <summary>
    ''' Maps the source's pre-simulation output value to a feature's world value. A missing source
    ''' returns ValueText unchanged, and a value with no matching feature returns an empty string.
    ''' </summary>
    Private Function GetColorMix(DmxSource As V3D.TSource_DMX) As String

        Dim sv As String = Me.ValueText
        If DmxSource Is Nothing Then Return sv
        Dim v = DmxSource.Value_Output_PreSimulation
        Dim cf = DmxSource.GetFeatureByValue(v)

        If cf Is Nothing Then Return ""
        sv = cf.GetWorldValue.WorldValue
        Return sv

    End Function


End Class
