' Shows the programmer's channel values as a scrollable grid drawn by hand on the pDraw panel and
' turns mouse input into cell selections, value drags and context-menu actions. CreateGrid
' rebuilds the model: parameter columns, each holding one function column per DMX source type,
' then rows of cells laid out in one of three view modes. Each paint first refills every visible
' cell from the programmer chase and then draws the column headers, row headers, dividers and
' selection box, in that order. Mouse handlers keep selection state on the cells and report
' changes through the events, mainly ColumnSelectionChanged via UpdateFunctionList.
Imports V3D
Imports Globals

Public Class ProgrammerGrid

    ''' <summary>
    ''' Controls how rows are built: one row per subfixture, rows that merge sources of patched
    ''' child fixtures, or one row per fixture library type and subfixture ID.
    ''' </summary>
    Enum ProgrammerViewModes
        ViewSingleFixtures
        ViewCombineModules
        ViewByFixtureTypes
    End Enum


    ''' <summary>
    ''' Raised after a click on a parameter column header, with every source under that column.
    ''' </summary>
    Public Event ParameterColumnSelectionChanged(sender As Object, Parameter As PARAMETER_TYPES, AllSelectedSources As List(Of TSource_DMX))
    ''' <summary>
    ''' Raised by UpdateFunctionList with the sources behind the selected cells and their features,
    ''' one per IdentifyKey.
    ''' </summary>
    Public Event ColumnSelectionChanged(sender As Object, AllSelectedSources As List(Of TSource_DMX), UniqueFeatureTypeList As List(Of TBaseFeature))
    Public Event OnSetValueManuell(sender As Object)
    ''' <summary>
    ''' Raised during a middle or right button drag with a step of +0.01 or -0.01.
    ''' </summary>
    Public Event OnSetValueFromMouse(sender As Object, delta As Single)

    ''' <summary>
    ''' Read by CreateGrid, CreateROWS and the source lookups; a change only takes effect on the
    ''' next CreateGrid.
    ''' </summary>
    Property ProgrammerViewMode As ProgrammerViewModes = ProgrammerViewModes.ViewCombineModules

    ''' <summary>
    ''' Pixel width of one function column; a parameter column is this times its number of function
    ''' columns.
    ''' </summary>
    Friend Const PARAMETER_WIDTH As Integer = 50
    ''' <summary>
    ''' The header band at the top is two of these tall (56 px); rows start below it.
    ''' </summary>
    Friend Const ROW_HEADER_HEIGHT As Integer = 28

    Friend Const ROW_HEIGHT As Integer = 24
    ''' <summary>
    ''' Width of the fixture name column at the left; the data area and horizontal scrolling start
    ''' to its right.
    ''' </summary>
    Friend Const ROW_HEADER_WIDTH As Integer = 175

    Dim projekt As TProject
    Dim programmerTools As TProgrammerTools

    Friend list_ParameterColumn As New List(Of TProgrammerGridParameterColumn)
    Friend list_Row As New List(Of TProgrammerGridRow)

    ''' <summary>
    ''' Sum of all function column widths, built by CreatePARAMETERCOLUMN and used for the
    ''' horizontal scroll range.
    ''' </summary>
    Dim maxColumnPixelWidth As Integer
    ''' <summary>
    ''' Grows by ROW_HEIGHT for each subfixture looked at while building rows; feeds the vertical
    ''' scroll range.
    ''' </summary>
    Dim maxRowPixelHeight As Integer

    ''' <summary>
    ''' Cell under the left button press; start of a range selection completed on mouse up.
    ''' </summary>
    Dim firstHitAtCell As TProgrammerGridCell
    Dim lastHitAtCell As TProgrammerGridCell

    ''' <summary>
    ''' Function column that the last selection was made in; kept across CreateGrid so the same
    ''' source name can be selected again.
    ''' </summary>
    Dim _HitFunctionColumn As TProgrammerGridFunctionColumn
    ''' <summary>
    ''' Cell of the last left mouse up; becomes the range start on a Shift click.
    ''' </summary>
    Dim neuerHoverCurrentCell As TProgrammerGridCell

    Dim list_SubFixtures As List(Of TSubFixture)

    ''' <summary>
    ''' Press point in content coordinates, with the scroll offsets added, so the selection box
    ''' stays anchored while the grid scrolls.
    ''' </summary>
    Dim FirstClickAbsolut As System.Drawing.Point
    ''' <summary>
    ''' Holds the mouse position in client coordinates, as DrawSelectionBox expects for its second
    ''' point.
    ''' </summary>
    Dim LastClickAbsolut As System.Drawing.Point
    Dim selectionBox As New Rectangle
    Dim selectionBrush As New SolidBrush(Color.FromArgb(75, SystemColors.Highlight))
    Dim currentValueType As TChaseChannel.FADE_VALUE_TYPES

    ''' <summary>
    ''' Parameter type kept by SetParameterFilter; while the filter is active CreatePARAMETERCOLUMN
    ''' builds only columns of this type.
    ''' </summary>
    Dim parameterFilter As PARAMETER_TYPES = 0
    Dim parameterIDFilter As Integer = 0
    Dim ParameterFilterActive As Boolean = False

    Dim list_SourceDMX As New List(Of TSubFixture)

    Public Sub New()
        InitializeComponent()
        Translator.TranslateControl(Me)
    End Sub

    ''' <summary>
    ''' The filter applies from the next CreateGrid call; it does not rebuild the grid itself.
    ''' </summary>
    Sub SetParameterFilter(Parameter As PARAMETER_TYPES, ParameterID As Integer)
        Me.parameterFilter = Parameter
        Me.parameterIDFilter = ParameterID
        Me.ParameterFilterActive = True
    End Sub

    Sub ResetParameterFilter()
        Me.ParameterFilterActive = False
    End Sub

    ''' <summary>
    ''' Must run before CreateGrid, because building columns and filling cells read programmerTools.
    ''' </summary>
    Public Sub InitOneTime(Project As TProject)
        Me.projekt = Project
        Me.programmerTools = Project.ProgrammerTools
    End Sub

    ''' <summary>
    ''' Rebuilds columns and rows from scratch for the given subfixtures, resets the pixel extents,
    ''' repaints, and then tries to keep or pick a function column selection before notifying
    ''' listeners.
    ''' </summary>
    Public Sub CreateGrid(SubFixtureList As List(Of TSubFixture))
        Me.list_SubFixtures = SubFixtureList

        Me.list_SourceDMX.Clear()
        Me.list_SourceDMX.AddRange(SubFixtureList)

        Me.list_ParameterColumn.Clear()
        Me.list_Row.Clear()

        maxColumnPixelWidth = 0
        maxRowPixelHeight = 0

        'Folgende Reihenfolge einhalten!!
        CreatePARAMETERCOLUMN(SubFixtureList)

        If ProgrammerViewMode = ProgrammerViewModes.ViewSingleFixtures Then

            CreateROWS(SubFixtureList)

        ElseIf ProgrammerViewMode = ProgrammerViewModes.ViewCombineModules Then

            CreateCOMBINEDROWS(SubFixtureList)

        ElseIf ProgrammerViewMode = ProgrammerViewModes.ViewByFixtureTypes Then

            CreateBYFIXTURETYPESROWS(SubFixtureList)

        End If

        Me.pDraw.Invalidate()

        ' Runs after the new rows exist, since it selects cells in them, and before
        ' UpdateFunctionList so the event reports that selection.
        Call Me.CheckSetFunctionColumnSelectionBehindProgrammerTable()
        Call Me.UpdateFunctionList()

    End Sub

    ''' <summary>
    ''' Builds one parameter column per parameter the programmer tools report for these subfixtures
    ''' and their children, skipping types other than the filter while it is active. Each column
    ''' gets one function column per source type; for example a parameter with three source types
    ''' adds 150 px to maxColumnPixelWidth.
    ''' </summary>
    Private Sub CreatePARAMETERCOLUMN(list_Source As List(Of TSubFixture))
        Dim list_Paras As List(Of TFixtureParameter) = Me.programmerTools.GetParameterWithChildFixtures(list_Source)

        For Each pFix As TFixtureParameter In list_Paras
            Dim hasToAdd As Boolean = True

            If Me.ParameterFilterActive And Me.parameterFilter <> pFix.Parameter Then
                hasToAdd = False
            End If

            If hasToAdd Then

                Dim pGridCol As New TProgrammerGridParameterColumn
                pGridCol.Parameter = pFix.Parameter
                pGridCol.ProgrammerGrid = Me

                Dim ParameterSourceWidth As Integer = 0

                'Look for new FunctionColumns
                Dim list_Sources As List(Of TSource_DMX) = GetSourceTypesFromParameter(pFix)

                For Each source As TSource_DMX In list_Sources

                    Dim functCol As New TProgrammerGridFunctionColumn
                    functCol.SourceName = source.Name
                    functCol.SourceType = source
                    functCol.ParameterColumn = pGridCol
                    ParameterSourceWidth += PARAMETER_WIDTH
                    pGridCol.FunctionColumns.Add(functCol)

                Next

                maxColumnPixelWidth += ParameterSourceWidth
                Me.list_ParameterColumn.Add(pGridCol)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Builds one row per subfixture. In combine mode a fixture that allows module combination
    ''' shows the sources of all patched children with the same SubFixID in its row; otherwise the
    ''' row shows the subfixture's own sources. CreateGrid calls this only in the single and combine
    ''' modes, so one of the two branches always sets list_Sources.
    ''' </summary>
    Private Sub CreateROWS(list_Source As List(Of TSubFixture))
        For Each subFix As TSubFixture In list_Source

            Dim grow As New TProgrammerGridRow
            grow.SubFixture = subFix
            grow.ProgrammerGrid = Me

            maxRowPixelHeight += ROW_HEIGHT

            Dim list_Sources As List(Of TSource_DMX) = Nothing

            If Me.ProgrammerViewMode = ProgrammerViewModes.ViewCombineModules And (Not subFix.ParentFixture.NoModuleCombination) Then
                list_Sources = GetAllSameSources_SubFixtureCombined(subFix)
            ElseIf Me.ProgrammerViewMode = ProgrammerViewModes.ViewSingleFixtures Or subFix.ParentFixture.NoModuleCombination Then

                list_Sources = subFix.GetSources
            End If

            For Each source As TSource_DMX In list_Sources

                ' SubFixID of the row's subfixture picks how GetFunctionColumn matches: 0 requires
                ' the column's ParameterID to equal the source's subfixture ID, above 0 matches on
                ' parameter and name only.
                Dim gridCol As TProgrammerGridFunctionColumn = GetFunctionColumn(source.Parameter, source.SubFixtureID, source.Name, subFix.SubFixID)

                If gridCol IsNot Nothing Then
                    Dim newCell As New TProgrammerGridCell
                    newCell.Column = gridCol
                    newCell.Row = grow
                    newCell.Source = source
                    grow.Cells.Add(newCell)
                End If

            Next

            ' Rows whose subfixture yields no sources are left out of list_Row.
            If list_Sources.Count > 0 Then
                Me.list_Row.Add(grow)
            End If

        Next
    End Sub

    ''' <summary>
    ''' Copies every subfixture, in order, into a new list for CreateROWS, which then decides per
    ''' fixture whether to merge child sources.
    ''' </summary>
    Private Sub CreateCOMBINEDROWS(list_Source As List(Of TSubFixture))
        Dim new_list_Source As New List(Of TSubFixture)

        For Each substFix As TSubFixture In list_Source
            If substFix.ParentFixture.IntelligentChilds.Count = 0 Then
                new_list_Source.Add(substFix)
            Else
                new_list_Source.Add(substFix)
            End If
        Next

        CreateROWS(new_list_Source)

    End Sub

    ''' <summary>
    ''' Builds one row per distinct key of library GUID and SubFixID, taking the first subfixture
    ''' with that key as the row's representative and its sources as the cells. A second pass counts
    ''' how many subfixtures of the input share each row's key; for example four fixtures of one
    ''' type with SubFixID 0 give one row with CountSubFixtures 4.
    ''' </summary>
    Private Sub CreateBYFIXTURETYPESROWS(list_Source As List(Of TSubFixture))
        Dim list_FixtureTypeCreated As New List(Of String)

        For Each subFix As TSubFixture In list_Source

            ' The separator keeps GUID and ID apart in the key string, so two different pairs do
            ' not join into the same text.
            Dim typeKey As String = subFix.ParentFixture.LibraryGuid & " -- " & subFix.SubFixID

            If Not list_FixtureTypeCreated.Contains(typeKey) Then
                list_FixtureTypeCreated.Add(typeKey)

                Dim list_Sources As List(Of TSource_DMX) = subFix.GetSources

                Dim grow As New TProgrammerGridRow
                grow.SubFixture = subFix 'Just for first SubFixture (like headerName in song Editor)
                grow.ProgrammerGrid = Me
                grow.CountSubFixtures = 0

                maxRowPixelHeight += ROW_HEIGHT

                For Each source As TSource_DMX In list_Sources

                    Dim gridCol As TProgrammerGridFunctionColumn = GetFunctionColumn(source.Parameter, source.SubFixtureID, source.Name, subFix.SubFixID)

                    If gridCol IsNot Nothing Then
                        Dim newCell As New TProgrammerGridCell
                        newCell.Column = gridCol
                        newCell.Row = grow
                        newCell.Source = source
                        grow.Cells.Add(newCell)
                    End If
                Next

                If list_Sources.Count > 0 Then
                    Me.list_Row.Add(grow)
                End If

            End If

        Next

        ' For each created key, finds its row and counts the matching subfixtures across the whole
        ' input list.
        For Each typeKey As String In list_FixtureTypeCreated
            For Each grow As TProgrammerGridRow In Me.list_Row
                If grow.SubFixture.ParentFixture.LibraryGuid & " -- " & grow.SubFixture.SubFixID = typeKey Then
                    For Each subFix As TSubFixture In list_Source
                        If subFix.ParentFixture.LibraryGuid & " -- " & subFix.SubFixID = typeKey Then
                            grow.CountSubFixtures += 1
                        End If
                    Next
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' Only repaints; cell values are read from the programmer chase on every paint, so no other
    ''' refresh is needed.
    ''' </summary>
    Public Sub UpdateProgrammerValues()
        Me.pDraw.Invalidate()
    End Sub

    ''' <summary>
    ''' Picks which part of a programmer value the cells show; Fill_CellValues branches on it, and
    ''' the setter repaints only when the value really changes.
    ''' </summary>
    Public Property InputValueType As TChaseChannel.FADE_VALUE_TYPES
        Get
            Return Me.currentValueType
        End Get
        Set(value As TChaseChannel.FADE_VALUE_TYPES)
            If value <> Me.currentValueType Then
                Me.currentValueType = value
                Me.pDraw.Invalidate()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Gathers the selected cells, expands them to sources (in the by-type view, to every fixture
    ''' of the same type), collects their features, and raises ColumnSelectionChanged with one
    ''' feature per IdentifyKey.
    ''' </summary>
    Public Sub UpdateFunctionList()
        'Get selected SourceDMX 
        Dim selCells As List(Of TProgrammerGridCell) = GetSelectedCells()
        Dim sources As List(Of TSource_DMX) = GetSourcesFromCells(selCells)
        Dim features As List(Of TBaseFeature) = GetAllFeatures(sources)
        Dim uniqueFeatures As List(Of TBaseFeature) = GetUniqueFeatures(features)
        RaiseEvent ColumnSelectionChanged(Me, sources, uniqueFeatures)
    End Sub

    ''' <summary>
    ''' Runs at the start of every paint. Cells in rows outside the visible band keep their old
    ''' contents; each visible cell is cleared and then filled only if the programmer chase holds
    ''' its channel.
    ''' </summary>
    Private Sub Fill_CellValues()
        'Jede Zelle durchlaufen und belegen. Die Zellen sind für jeden Handler, der ins Programmer-Grid was rein schubsen will der Eingang. (SONG-Driver, MIDI-Driver, Timetable-Driver und natürlich die User-Maus!! 

        Dim programmerChase As TChase = programmerTools.GetProgrammerChase
        Dim current_heigth As Integer = 0
        ' Rows are laid out from the top of the data area with this offset subtracted, matching
        ' DrawRowHeaders so the same rows are treated as visible.
        Dim yOffset As Integer = VScrollBar1.Value

        Dim paintRec As New Rectangle(0, ROW_HEADER_HEIGHT * 2, pDraw.Width, pDraw.Height - (ROW_HEADER_HEIGHT * 2))
        Dim rowPart As New Rectangle(paintRec.Left, paintRec.Top, ROW_HEADER_WIDTH, paintRec.Height + 1)

        For Each row As TProgrammerGridRow In Me.list_Row
            Dim rowHeaderRec As New Rectangle(rowPart.Left, rowPart.Top + current_heigth - yOffset, ROW_HEADER_WIDTH, ROW_HEIGHT)
            current_heigth += ROW_HEIGHT

            Dim doRowPaint As Boolean = True

            If rowHeaderRec.Bottom < 0 Then
                doRowPaint = False
            End If

            If rowHeaderRec.Top > rowPart.Bottom Then
                doRowPaint = False
            End If

            If doRowPaint Then

                For Each cell As TProgrammerGridCell In row.Cells
                    cell.ValueText = ""
                    cell.Image = Nothing
                    cell.CanStore = False
                    cell.HasEffect = False
                    cell.DelayPoint = 0

                    If programmerChase.ContainsChannel(cell.Source) Then
                        ' Value type 0 shows the plain programmer value; DefSound shows the effect
                        ' name, the two SoftOnOff types show a low to high range, and every other
                        ' type shows the modulated centre value.
                        If currentValueType = 0 Then
                            FillCellValue_Numeric(programmerChase, cell.Source, cell)
                        ElseIf currentValueType = TChaseChannel.FADE_VALUE_TYPES.DefSound Then
                            FillCellValue_DefSoundOnOff(programmerChase, cell.Source, cell)
                        ElseIf currentValueType = TChaseChannel.FADE_VALUE_TYPES.SoftOnOff Or currentValueType = TChaseChannel.FADE_VALUE_TYPES.SoftOnOffTime Then
                            FillCellValue_SoftOnOff(programmerChase, cell.Source, cell)
                        Else
                            FillCellValue_WithModulation(programmerChase, cell.Source, cell)
                        End If


                        ' Runs after the value fill so an effect name, when present, replaces the
                        ' value text.
                        FillCellFX(programmerChase, cell.Source, cell)
                        FillCellCanStore(programmerChase, cell.Source, cell)

                    End If

                Next

            End If

        Next

    End Sub

    ''' <summary>
    ''' Reads the channel's store flag from the chase; the flag was reset to False for the cell in
    ''' Fill_CellValues.
    ''' </summary>
    Private Sub FillCellCanStore(chase As TChase, source As TSource_DMX, cell As TProgrammerGridCell)
        If chase.ContainsChannel(source) Then
            cell.CanStore = chase.GetChannelCanStore(source)
        End If
    End Sub

    ''' <summary>
    ''' Shows the faded result value. With a feature and the LOGICAL display setting, the text is
    ''' the value scaled into the feature's logical range, otherwise the raw value times 255;
    ''' without a feature the text stays empty.
    ''' </summary>
    Private Sub FillCellValue_Numeric(chase As TChase, source As TSource_DMX, cell As TProgrammerGridCell)
        Dim fadeItem As TFadeItem = chase.GetProgrammerValue(source)
        Dim value As Single = fadeItem.GetResultValue

        cell.Value = value

        Dim valueText As String = ""
        Dim feature As TBaseFeature = cell.Source.GetFeatureByValue(cell.Value)

        If feature IsNot Nothing Then

            Dim lValue As Single = feature.Conv_RAW_To_FeatureValue(cell.Value)

            If Globals.GlobalSettings.setting_Programmer.DisplayProgrammerGridValues = Globals.TSetting_Programmer.DISPLAY_PROGRAMMERGRIDVALUES.LOGICAL Then

                cell.Value = lValue
                ' The delay point is set only in the logical display mode.
                cell.DelayPoint = fadeItem.ChannelValue.RealPhase

                ' For a feature whose logical range runs downward the fraction is flipped.
                ' Example: Logical_Min 100, Logical_Max 0 and lValue 0.25 become 0.75, and (0 -
                ' 100) * 0.75 + 100 gives 25.
                If feature.Logical_Max < feature.Logical_Min Then
                    lValue = 1.0 - lValue
                End If

                ' Example: Logical_Min 0, Logical_Max 100, unit "%" and lValue 0.5 give Int(50)
                ' and the text "50%".
                valueText = Int((feature.Logical_Max - feature.Logical_Min) * lValue + feature.Logical_Min) & feature.Logical_Unit

            Else
                ' Raw display: a value of 0.5 gives Int(127.5), so the text "127".
                valueText = Int(cell.Value * 255)
            End If

            ' Only wheel slot features carry a small picture for the cell.
            If TypeOf feature Is Features.TFeature_WheelSlotSelect Then
                cell.Image = GetImageFromFeature(feature)

            Else
                cell.Image = Nothing
            End If
        Else
            cell.Image = Nothing
        End If

        cell.ValueText = valueText
    End Sub

    ''' <summary>
    ''' Returns the feature's 16 by 16 picture for wheel slot features.
    ''' </summary>
    Private Function GetImageFromFeature(feature As Object) As Image
        If TypeOf feature Is Features.TFeature_WheelSlotSelect Then
            Return CType(feature, Features.TFeature_WheelSlotSelect).GetMyFeatureImage(16, 16)
        End If
    End Function

    ''' <summary>
    ''' Shows the name of the channel's effect, or an empty text if the chase returns none.
    ''' </summary>
    Private Sub FillCellValue_DefSoundOnOff(chase As TChase, source As TSource_DMX, cell As TProgrammerGridCell)
        Dim fx As TFXBase = chase.GetEffect(source)
        If Not fx Is Nothing Then
            cell.ValueText = fx.Name
        Else
            cell.ValueText = ""
        End If
    End Sub

    ''' <summary>
    ''' Shows the low and high ends of the value as whole percents, then replaces them with logical
    ''' values when a feature is found for the centre value. Example without a feature: low 0.2 and
    ''' high 0.8 give "20%...80%".
    ''' </summary>
    Private Sub FillCellValue_SoftOnOff(chase As TChase, source As TSource_DMX, cell As TProgrammerGridCell)
        Dim low_value As Single = chase.GetProgrammerValue(source).ChannelValue.GetLow
        Dim hi_value As Single = chase.GetProgrammerValue(source).ChannelValue.GetHi
        Dim center_value As Single = chase.GetProgrammerValue(source).ChannelValue.Center

        cell.Value = center_value

        Dim valueText As String = Int(low_value * 100) & "%..." & Int(hi_value * 100) & "%"
        Dim feature As TBaseFeature = cell.Source.GetFeatureByValue(center_value)

        If feature IsNot Nothing Then

            Dim lValue_low As Single = feature.Conv_RAW_To_FeatureValue(low_value)
            Dim lValue_hi As Single = feature.Conv_RAW_To_FeatureValue(hi_value)

            ' The low end is scaled by hand into the logical range, the high end through the
            ' feature's own conversion.
            Dim val1 As Single = (feature.Logical_Max - feature.Logical_Min) * lValue_low + feature.Logical_Min
            Dim val2 As Single = feature.Conv_FeatureValue_To_LogicalValue(lValue_hi)
            valueText = Int(val1) & feature.Logical_Unit & "..." & Int(val2) & feature.Logical_Unit

        Else
            cell.Image = Nothing
        End If

        cell.ValueText = valueText

    End Sub

    ''' <summary>
    ''' Shows the centre of the channel value. Without a feature the raw value is used as the
    ''' fraction; only angle, phase and speed types produce a text.
    ''' </summary>
    Private Sub FillCellValue_WithModulation(chase As TChase, source As TSource_DMX, cell As TProgrammerGridCell)
        Dim value As Single = chase.GetProgrammerValue(source).ChannelValue.Center
        cell.Value = value

        Dim valueText As String = ""
        Dim feature As TBaseFeature = cell.Source.GetFeatureByValue(value)
        Dim lValue As Single = 0

        If feature IsNot Nothing Then
            lValue = feature.Conv_RAW_To_FeatureValue(value)
        Else
            cell.Image = Nothing
            lValue = value
        End If

        If Me.currentValueType = TChaseChannel.FADE_VALUE_TYPES.Winkel Or Me.currentValueType = TChaseChannel.FADE_VALUE_TYPES.Phase Then
            ' Example: a fraction of 0.25 gives "90°".
            valueText = Int(lValue * 360) & "°"

        ElseIf Me.currentValueType = TChaseChannel.FADE_VALUE_TYPES.Speed Then
            ' Example: a fraction of 0.5 gives "100 rpm".
            valueText = Int(lValue * 200) & " rpm"

        End If

        cell.ValueText = valueText
    End Sub

    ''' <summary>
    ''' Marks the cell as carrying an effect and shows its name when the chase holds a real effect,
    ''' meaning anything other than TFXNothing; in all other cases HasEffect ends up False.
    ''' </summary>
    Private Sub FillCellFX(chase As TChase, source As TSource_DMX, cell As TProgrammerGridCell)
        If chase.ContainsChannel(source) Then
            Dim fx As TFXBase = chase.GetEffect(source)
            If Not fx Is Nothing Then
                If Not TypeOf fx Is TFXNothing Then
                    cell.HasEffect = True
                    cell.ValueText = fx.Name
                    Return
                End If
            End If
        End If

        cell.HasEffect = False
    End Sub

    Private Sub FillCellFading(chase As TChase, source As TSource_DMX, cell As TProgrammerGridCell)

    End Sub

    ''' <summary>
    ''' Nothing is drawn while the grid has no parameter columns. Scroll ranges are recomputed on
    ''' every paint, then cells are refilled and the parts drawn in a fixed order.
    ''' </summary>
    Private Sub pDraw_Paint(sender As Object, e As PaintEventArgs) Handles pDraw.Paint

        If Me.list_ParameterColumn.Count > 0 Then

            ' Horizontal range is the content width beyond the visible data width plus a 20 px
            ' margin, clamped at 0. Example: 300 px of columns in a 400 px panel give 300 - 225 +
            ' 20 = 95.
            Dim maxHorizontalScrollBar As Integer = maxColumnPixelWidth - (pDraw.Width - ROW_HEADER_WIDTH)
            maxHorizontalScrollBar += 20
            If maxHorizontalScrollBar < 0 Then maxHorizontalScrollBar = 0

            Me.HScrollBar1.Maximum = maxHorizontalScrollBar

            ' Same for rows, against the panel height minus the 56 px header band.
            Dim maxVerticalScrollBar As Integer = maxRowPixelHeight - (pDraw.Height - (ROW_HEADER_HEIGHT * 2))
            maxVerticalScrollBar += 20
            If maxVerticalScrollBar < 0 Then maxVerticalScrollBar = 0

            Me.VScrollBar1.Maximum = maxVerticalScrollBar

            Call Fill_CellValues()

            ' DrawParameterColumn must run before the next two: DrawRowHeaders uses the column
            ' rectangles for the data row width, and the divider pass reads each column's
            ' HasDrawing.
            DrawParameterColumn(e)
            DrawRowHeaders(e)
            DrawParameterColumnDevider(e)
            DrawRows(e)
        End If

    End Sub

    ''' <summary>
    ''' Lays parameter columns side by side from ROW_HEADER_WIDTH, shifted left by the horizontal
    ''' scroll value, and lets each paint itself clipped to the header band.
    ''' </summary>
    Private Sub DrawParameterColumn(paintEventArgs As PaintEventArgs)

        Dim parameterColumn_Rec As New Rectangle(ROW_HEADER_WIDTH, 0, pDraw.Width - ROW_HEADER_WIDTH, ROW_HEADER_HEIGHT * 2)

        ' The clip is one pixel larger on both sides so edge lines on the right and bottom are not
        ' cut off.
        Dim parameterColumn_RecCorrected As New Rectangle(parameterColumn_Rec.X, parameterColumn_Rec.Y, parameterColumn_Rec.Width + 1, parameterColumn_Rec.Height + 1)
        paintEventArgs.Graphics.SetClip(parameterColumn_RecCorrected)


        Dim current_width As Integer = 0
        Dim xOffset As Integer = HScrollBar1.Value

        For i As Integer = 0 To list_ParameterColumn.Count - 1
            Dim paraColumn As TProgrammerGridParameterColumn = list_ParameterColumn.Item(i)

            ' Cleared before each column's Paint call; DrawParameterColumnDevider afterwards draws
            ' a line only for columns with the flag set.
            paraColumn.HasDrawing = False

            Dim maxSourcePixelWith As Integer = paraColumn.FunctionColumns.Count * PARAMETER_WIDTH

            Dim offsetLeft As Integer = parameterColumn_Rec.X + current_width - xOffset

            Dim paramRec As New Rectangle(offsetLeft, parameterColumn_Rec.Top, maxSourcePixelWith, parameterColumn_Rec.Height)
            paraColumn.Paint(paintEventArgs.Graphics, paramRec)

            'Prepare for next loop
            current_width += paramRec.Width

        Next

        paintEventArgs.Graphics.ResetClip()

    End Sub

    ''' <summary>
    ''' Draws a vertical line at the left edge of each column that was drawn, from the header band
    ''' down to the end of the rows, clipped to the data area.
    ''' </summary>
    Private Sub DrawParameterColumnDevider(paintEventArgs As PaintEventArgs)
        Dim rowHeightTotal As Integer = Me.list_Row.Count * ROW_HEIGHT
        ' The line height shrinks with vertical scrolling so the lines end where the last row
        ' ends.
        rowHeightTotal -= Me.VScrollBar1.Value
        Dim parameterDevider_Rec As New Rectangle(ROW_HEADER_WIDTH, ROW_HEADER_HEIGHT * 2, pDraw.Width - ROW_HEADER_WIDTH, rowHeightTotal)

        Dim parameterColumn_RecCorrected As New Rectangle(parameterDevider_Rec.X, parameterDevider_Rec.Y, parameterDevider_Rec.Width + 1, parameterDevider_Rec.Height + 1)
        paintEventArgs.Graphics.SetClip(parameterColumn_RecCorrected)

        Dim xOffset As Integer = HScrollBar1.Value

        Dim linePen As New Pen(Color.FromArgb(40, 40, 40))
        linePen.Width = 1


        For i As Integer = 0 To list_ParameterColumn.Count - 1
            Dim paraColumn As TProgrammerGridParameterColumn = list_ParameterColumn.Item(i)

            If paraColumn.HasDrawing Then
                paintEventArgs.Graphics.DrawLine(linePen, paraColumn.DrawRectangle.Left, parameterColumn_RecCorrected.Top, paraColumn.DrawRectangle.Left, parameterColumn_RecCorrected.Bottom)
            End If
        Next

        paintEventArgs.Graphics.ResetClip()
        linePen.Dispose()

    End Sub

    ''' <summary>
    ''' Draws the fixture name column and then the row backgrounds and cells of the data area, each
    ''' under its own clip. Rows outside the visible band or without a subfixture are skipped; even
    ''' and odd rows get slightly different dark backgrounds.
    ''' </summary>
    Private Sub DrawRowHeaders(paintEventArgs As PaintEventArgs)

        Dim rowHeaderRec As New Rectangle(0, ROW_HEADER_HEIGHT * 2, pDraw.Width, pDraw.Height - (ROW_HEADER_HEIGHT * 2))
        Dim rowPart As New Rectangle(rowHeaderRec.Left, rowHeaderRec.Top, ROW_HEADER_WIDTH, rowHeaderRec.Height + 1)


        paintEventArgs.Graphics.SetClip(rowPart)

        Dim bg1 As Brush = New SolidBrush(Color.FromArgb(23, 23, 23))
        Dim bg2 As Brush = New SolidBrush(Color.FromArgb(25, 25, 25))

        Dim current_heigth As Integer = 0
        Dim yOffset As Integer = VScrollBar1.Value

        Dim currentBackcolor As Brush

        For lf As Integer = 0 To Me.list_Row.Count - 1
            currentBackcolor = bg1

            If lf Mod 2 = 0 Then
                currentBackcolor = bg2
            End If

            Dim row As TProgrammerGridRow = list_Row(lf)

            Dim rowHeaderRectangle As New Rectangle(rowPart.Left, rowPart.Top + current_heigth - yOffset, ROW_HEADER_WIDTH, ROW_HEIGHT)
            current_heigth += ROW_HEIGHT

            Dim doRowPaint As Boolean = True

            If rowHeaderRectangle.Bottom < 0 Then
                doRowPaint = False
            End If

            If rowHeaderRectangle.Top > rowPart.Bottom Then
                doRowPaint = False
            End If

            If row.SubFixture Is Nothing Then
                doRowPaint = False
            End If

            If doRowPaint Then

                paintEventArgs.Graphics.FillRectangle(currentBackcolor, rowHeaderRectangle)

                'Paint SubFixture Name
                row.PaintRowHeader(paintEventArgs.Graphics, rowHeaderRectangle)

                'Draw a line at the top for the fixture
                If lf > 0 Then
                    paintEventArgs.Graphics.DrawLine(SystemPens.Control, New Point(rowHeaderRectangle.Left, rowHeaderRectangle.Top), New Point(rowHeaderRectangle.Right, rowHeaderRectangle.Top))
                End If
            End If

        Next

        paintEventArgs.Graphics.ResetClip()
        bg1.Dispose()
        bg2.Dispose()


        ''''''''''''''
        ''''''''''''''
        '' DATA-ROWS
        ''''''''''''''
        ''''''''''''''
        Dim maxSourcePixelWith As Integer = 0

        ' Data rows are as wide as the rightmost drawn parameter column, measured from the left
        ' edge of the data area.
        For Each paraCol As TProgrammerGridParameterColumn In list_ParameterColumn
            Dim pixWith As Integer = paraCol.DrawRectangle.Right - ROW_HEADER_WIDTH
            If pixWith > maxSourcePixelWith Then
                maxSourcePixelWith = pixWith
            End If
        Next

        Dim bgData1 As Brush = New SolidBrush(Color.FromArgb(ROW_HEADER_HEIGHT, ROW_HEADER_HEIGHT, ROW_HEADER_HEIGHT))
        Dim bgData2 As Brush = New SolidBrush(Color.FromArgb(30, 30, 30))

        current_heigth = 0

        Dim rowRect As New Rectangle(rowHeaderRec.Left + ROW_HEADER_WIDTH, rowHeaderRec.Top, rowHeaderRec.Width - ROW_HEADER_WIDTH + 1, rowHeaderRec.Height + 1)
        paintEventArgs.Graphics.SetClip(rowRect)

        Dim xOffset As Integer = HScrollBar1.Value

        For lf As Integer = 0 To Me.list_Row.Count - 1
            currentBackcolor = bgData1

            If lf Mod 2 = 0 Then
                currentBackcolor = bgData2
            End If

            Dim row As TProgrammerGridRow = list_Row(lf)

            ' Same vertical layout as the header pass, so each data row lines up with its name.
            Dim rowHeaderRectangle As New Rectangle(rowRect.Left, rowPart.Top + current_heigth - yOffset, maxSourcePixelWith, ROW_HEIGHT)
            current_heigth += ROW_HEIGHT

            Dim doRowPaint As Boolean = True

            If rowHeaderRectangle.Bottom < 0 Then
                doRowPaint = False
            End If

            If rowHeaderRectangle.Top > rowPart.Bottom Then
                doRowPaint = False
            End If

            If row.SubFixture Is Nothing Then
                doRowPaint = False
            End If

            If doRowPaint Then

                paintEventArgs.Graphics.FillRectangle(currentBackcolor, rowHeaderRectangle)

                row.PaintRow(paintEventArgs.Graphics, rowHeaderRectangle)

            End If
        Next

        paintEventArgs.Graphics.ResetClip()
        bgData1.Dispose()
        bgData2.Dispose()

    End Sub

    ''' <summary>
    ''' Draws only the translucent selection box, clipped to the data area; selectionBox is empty
    ''' when no drag is in progress.
    ''' </summary>
    Private Sub DrawRows(paintEventArgs As PaintEventArgs)

        Dim rowHeaderRec As New Rectangle(ROW_HEADER_WIDTH, ROW_HEADER_HEIGHT * 2, pDraw.Width, pDraw.Height)
        paintEventArgs.Graphics.SetClip(rowHeaderRec)

        If Not Me.selectionBox.IsEmpty Then
            paintEventArgs.Graphics.FillRectangle(Me.selectionBrush, Me.selectionBox)
        End If

        paintEventArgs.Graphics.ResetClip()

    End Sub

    Private Sub HScrollBar1_Scroll(sender As Object, e As ScrollEventArgs) Handles HScrollBar1.Scroll
        pDraw.Invalidate()
    End Sub

    Private Sub VScrollBar1_Scroll(sender As Object, e As ScrollEventArgs) Handles VScrollBar1.Scroll
        pDraw.Invalidate()
    End Sub

#Region "MouseActions"
    ''' <summary>
    ''' Records where a press started. A left press in the data area remembers the cell for a range
    ''' selection; a middle or right press there starts a value drag with a vertical resize cursor.
    ''' </summary>
    Private Sub pDraw_MouseDown(sender As Object, e As MouseEventArgs) Handles pDraw.MouseDown
        Me.middleShiftBecauseDrag = False

        ' Stored with the scroll offsets added, so auto-scroll during the drag does not move the
        ' box's anchor.
        Me.FirstClickAbsolut = New System.Drawing.Point(e.Location.X + Me.HScrollBar1.Value, e.Location.Y + Me.VScrollBar1.Value)


        'First onClick mark cell from selected ones
        If e.Button = Windows.Forms.MouseButtons.Left And Not Me.IsPointInLeftColumn(e.Location) And Not Me.IsPointInHeader(e.Location) Then
            Me.firstHitAtCell = Me.GetCellAtPoint(e.Location)

        End If

        If (e.Button = Windows.Forms.MouseButtons.Middle Or e.Button = Windows.Forms.MouseButtons.Right) And Not Me.IsPointInLeftColumn(e.Location) And Not Me.IsPointInHeader(e.Location) Then
            Me.MidButtonDown_Value = e.Location
            Me.MidButtonDownOnScreenLocation = Cursor.Position
            Me.pDraw.Cursor = Cursors.SizeNS
            Me.MidButtonDowned = True
        End If


    End Sub

    ''' <summary>
    ''' Set once a drag has sent value steps; MouseUp then skips header selection and the context
    ''' menu. It is cleared only on the next press.
    ''' </summary>
    Dim middleShiftBecauseDrag As Boolean = False
    ''' <summary>
    ''' Counts mouse moves during a value drag so that a step is sent on every second move.
    ''' </summary>
    Dim count As Integer = 0
    Dim MidButtonDownOnScreenLocation As System.Drawing.Point
    Dim MidButtonDown_Value As System.Drawing.Point
    Dim MidButtonDowned As Boolean = False

    ''' <summary>
    ''' Forwards moves to the parameter columns for hover effects, stretches the selection box while
    ''' the left button is held, and turns a middle or right drag into value steps.
    ''' </summary>
    Private Sub pDraw_MouseMove(sender As Object, e As MouseEventArgs) Handles pDraw.MouseMove
        Dim needRedraw As Boolean

        For Each gParaCol As TProgrammerGridParameterColumn In Me.list_ParameterColumn
            gParaCol.MouseMove(sender, e)
            If gParaCol.MustRedraw Then
                needRedraw = True
            End If
        Next

        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' We want the selection to update onMouseMove
            Me.LastClickAbsolut = e.Location
            Me.DrawSelectionBox(Me.FirstClickAbsolut, Me.LastClickAbsolut)
            ' Timer1 scrolls the grid while the pointer is held beyond the data area's edges.
            Me.Timer1.Enabled = True

            Me.pDraw.Invalidate()
        End If

        If (e.Button = Windows.Forms.MouseButtons.Middle Or e.Button = Windows.Forms.MouseButtons.Right) And Me.MidButtonDowned Then
            Me.count += 1

            If count > 1 Then
                Me.middleShiftBecauseDrag = True

                ' Vertical distance since the last step picks the sign: moving down gives -0.01,
                ' moving up or not at all +0.01. The size of the movement does not change the
                ' step.
                Dim Value As System.Drawing.Point = e.Location - Me.MidButtonDown_Value
                Me.MidButtonDown_Value = e.Location
                Dim valueProzent As Single = 0.01

                If Value.Y > 0 Then valueProzent = -valueProzent


                Dim ScreenValue As System.Drawing.Point = Cursor.Position - Me.MidButtonDownOnScreenLocation

                ' Once the pointer is more than 60 px above or below the press position on screen
                ' it is put back there, and the reference point is reset, so the drag can go on
                ' without the pointer reaching the screen edge.
                If Math.Abs(ScreenValue.Y) > 60 Then
                    Cursor.Position = Me.MidButtonDownOnScreenLocation
                    Me.MidButtonDown_Value = Me.pDraw.PointToClient(Me.MidButtonDownOnScreenLocation)
                End If


                Me.count = 0
                RaiseEvent OnSetValueFromMouse(Me, valueProzent)

            End If

        End If

        If needRedraw Then
            Me.pDraw.Invalidate()
        End If

    End Sub

    ''' <summary>
    ''' Ends drags and applies clicks. A left release in the data area completes the range
    ''' selection: Shift starts the range from the cell of the previous release, Ctrl toggles the
    ''' range to the opposite of the first cell's state, and a plain click first clears every
    ''' selection.
    ''' </summary>
    Private Sub pDraw_MouseUp(sender As Object, e As MouseEventArgs) Handles pDraw.MouseUp
        Me.Timer1.Enabled = False

        Me.pDraw.Cursor = Me.DefaultCursor
        Me.MidButtonDowned = False


        If e.Button = Windows.Forms.MouseButtons.Left And Not Me.IsPointInLeftColumn(e.Location) And Not Me.IsPointInHeader(e.Location) Then

            If Me.firstHitAtCell IsNot Nothing Then

                Dim selOp As Boolean = True

                If My.Computer.Keyboard.ShiftKeyDown Then
                    Me.firstHitAtCell = Me.neuerHoverCurrentCell

                ElseIf Not My.Computer.Keyboard.CtrlKeyDown Then
                    DeselectAllParameterColumns()
                    Me.DeSelectAllFunctionColumns()

                Else
                    ' With Ctrl, a selected start cell makes the whole range deselect, an
                    ' unselected one makes it select.
                    selOp = Not Me.firstHitAtCell.Selected
                End If

                Me.lastHitAtCell = GetCellAtPoint(e.Location)
                Me.neuerHoverCurrentCell = Me.lastHitAtCell

                If Me.firstHitAtCell IsNot Nothing And Me.lastHitAtCell IsNot Nothing Then
                    SelectCellsFromFirstHitToLastHit(Me.firstHitAtCell, Me.lastHitAtCell, selOp)
                End If

                UpdateFunctionList()
            End If

        ElseIf (e.Button = Windows.Forms.MouseButtons.Left Or e.Button = Windows.Forms.MouseButtons.Right) And Me.IsPointInHeader(e.Location) And Not Me.IsPointInLeftColumn(e.Location) Then
            If Me.middleShiftBecauseDrag = False Then
                Dim funcCol As TProgrammerGridFunctionColumn = Me.GetFunctionColumnAtPoint(e.Location)

                If funcCol IsNot Nothing Then
                    Me.DeselectAllParameterColumns()
                    Me.DeSelectAllFunctionColumns()


                    funcCol.selected = True
                    Me.HitFunctionColumnSingleByColumn(funcCol)
                    Me.UpdateFunctionList()
                    Me.CheckSetPanoramaBehindProgrammerTable()
                Else
                    Dim pCol As PARAMETER_TYPES = Me.GetParameterColumnAtPoint(e.Location)

                    If pCol > -1 Then

                        Dim canSelect As Boolean = True
                        Dim parameterCol As TProgrammerGridParameterColumn = Me.GetParameterColumn(e.Location)

                        ' A column cut off on the right gets a positive scroll distance, one cut
                        ' off by the name column a negative one; toScrollToVisible then moves the
                        ' grid step by step. Example: a right edge at 450 in a 400 px panel gives
                        ' 50.
                        If parameterCol.DrawRectangle.Right > pDraw.Width Then
                            Me.toScrollToVisible_Delta = (pDraw.Width - parameterCol.DrawRectangle.Right) * -1
                            toScrollToVisible.Start()

                        ElseIf parameterCol.DrawRectangle.Left < ROW_HEADER_WIDTH Then
                            Me.toScrollToVisible_Delta = (ROW_HEADER_WIDTH - parameterCol.DrawRectangle.Left) * -1
                            toScrollToVisible.Start()
                        End If

                        If canSelect Then
                            Me.DeselectAllParameterColumns()
                            Me.DeSelectAllFunctionColumns()

                            parameterCol.selected = True
                            ' Selecting a parameter column also selects the cells of its first
                            ' function column in every row.
                            Me.HitFunctionColumnSingleByColumn(parameterCol.FunctionColumns.Item(0))
                            Me.UpdateFunctionList()
                            Me.CheckSetPanoramaBehindProgrammerTable()

                        End If
                        RaiseEvent ParameterColumnSelectionChanged(Me, pCol, GetAllSourcesOfParameterColumn(parameterCol))
                    End If
                End If
            End If

        End If

        ' A right click that did not drag a value opens the cell menu at the pointer.
        If e.Button = Windows.Forms.MouseButtons.Right And Me.middleShiftBecauseDrag = False Then
            Me.cmOnCell.Show(Windows.Forms.Control.MousePosition)
        End If

        ' Assigning Nothing to the Rectangle gives an empty rectangle, so DrawRows stops drawing
        ' the box.
        selectionBox = Nothing
        pDraw.Invalidate()

    End Sub

    ''' <summary>
    ''' Double-clicking a name in the left column renames the parent fixture of that row; an empty
    ''' answer leaves the name as it is.
    ''' </summary>
    Private Sub pDraw_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles pDraw.MouseDoubleClick
        If e.Button = Windows.Forms.MouseButtons.Left And Me.IsPointInLeftColumn(e.Location) Then
            Dim gRow As TProgrammerGridRow = GetRowAtPoint(e.Location)
            If gRow IsNot Nothing Then
                Dim subFix As Objects.TFixture = gRow.SubFixture.ParentFixture
                Dim test As String = ShowInputBox("Insert new Name", "", subFix.Name, False)
                If test <> "" Then
                    subFix.Name = test
                    pDraw.Invalidate()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The wheel scrolls horizontally, or vertically with Alt held, by a fifth of the wheel delta:
    ''' a standard notch of 120 moves 24 px. The value is clamped to the scroll bar's range.
    ''' </summary>
    Private Sub pDraw_MouseWheel(sender As Object, e As MouseEventArgs) Handles pDraw.MouseWheel
        If My.Computer.Keyboard.AltKeyDown Then
            Dim value As Integer = Me.VScrollBar1.Value
            value = value - e.Delta / 5

            If value < 0 Then value = 0
            If value > Me.VScrollBar1.Maximum Then value = Me.VScrollBar1.Maximum

            Me.VScrollBar1.Value = value

        Else
            Dim value As Integer = Me.HScrollBar1.Value
            value = value - e.Delta / 5

            If value < 0 Then value = 0
            If value > Me.HScrollBar1.Maximum Then value = Me.HScrollBar1.Maximum

            Me.HScrollBar1.Value = value
        End If

        ' While a left drag is in progress the box is rebuilt, since its content-anchored start
        ' point moved on screen.
        If Windows.Forms.Control.MouseButtons = Windows.Forms.MouseButtons.Left Then
            Me.DrawSelectionBox(Me.FirstClickAbsolut, Me.LastClickAbsolut)
        End If
        pDraw.Invalidate()

    End Sub

    ''' <summary>
    ''' Lets parameter columns drop hover state when the pointer leaves the panel, repainting only
    ''' if one asks for it.
    ''' </summary>
    Private Sub pDraw_MouseLeave(sender As Object, e As EventArgs) Handles pDraw.MouseLeave
        Dim needRedraw As Boolean

        For Each gParaCol As TProgrammerGridParameterColumn In Me.list_ParameterColumn
            gParaCol.MouseLeave(sender, e)
            If gParaCol.MustRedraw Then
                needRedraw = True
            End If
        Next

        If needRedraw Then
            Me.pDraw.Invalidate()
        End If
    End Sub

#End Region

    ''' <summary>
    ''' For each selected source whose programmer phase is above zero, sets the subfixture's
    ''' Panorama to real phase divided by phase; for example a real phase of 0.25 over a phase of
    ''' 0.5 gives 0.5.
    ''' </summary>
    Private Sub CheckSetPanoramaBehindProgrammerTable()

        Dim selCells As List(Of TProgrammerGridCell) = GetSelectedCells()
        Dim sources As List(Of TSource_DMX) = GetSourcesFromCells(selCells)

        For Each dmx As TSource_DMX In sources
            Dim phase As Single = Me.programmerTools.GetProgrammerChase.GetProgrammerValue(dmx).ChannelValue.Phase
            Dim realPhase As Single = Me.programmerTools.GetProgrammerChase.GetProgrammerValue(dmx).ChannelValue.RealPhase

            If phase > 0 Then
                dmx.SubFixture.Panorama = realPhase / phase
            End If
        Next

    End Sub

    ''' <summary>
    ''' Picks a function column selection after a rebuild. It first looks for a function column with
    ''' the same source name as the previously hit one; failing that it takes the first function
    ''' column of the first Color parameter, then a ShutterDimmer function column whose dominant
    ''' feature is pump power.
    ''' </summary>
    Private Sub CheckSetFunctionColumnSelectionBehindProgrammerTable()

        Dim SetNewColumnSelection As Boolean = False

        If Me._HitFunctionColumn IsNot Nothing Then

            For Each gridParaCol As TProgrammerGridParameterColumn In Me.list_ParameterColumn
                For Each gridFunCol As TProgrammerGridFunctionColumn In gridParaCol.FunctionColumns
                    If gridFunCol.SourceName = Me._HitFunctionColumn.SourceName Then
                        DeSelectAllFunctionColumns()
                        HitFunctionColumnSingleByColumn(gridFunCol)
                        SetNewColumnSelection = True

                        Exit For
                    End If
                Next

                If SetNewColumnSelection Then
                    Exit For
                End If

            Next
        End If


        If Not SetNewColumnSelection Then

            For Each gridParaCol As TProgrammerGridParameterColumn In Me.list_ParameterColumn
                If gridParaCol.Parameter = PARAMETER_TYPES.Color Then
                    DeSelectAllFunctionColumns()

                    If gridParaCol.FunctionColumns.Count > 0 Then
                        HitFunctionColumnSingleByColumn(gridParaCol.FunctionColumns(0))
                    End If
                    UpdateFunctionList()
                    Exit Sub
                End If
            Next

            For Each gridParaCol As TProgrammerGridParameterColumn In Me.list_ParameterColumn
                If gridParaCol.Parameter = PARAMETER_TYPES.ShutterDimmer Then
                    For Each gridFunCol As TProgrammerGridFunctionColumn In gridParaCol.FunctionColumns
                        If TypeOf gridFunCol.SourceType.GetDominantFeature() Is Features.TFeature_PumpPower Then
                            DeSelectAllFunctionColumns()
                            HitFunctionColumnSingleByColumn(gridFunCol)
                            UpdateFunctionList()
                            Exit Sub
                        End If
                    Next
                End If
            Next

        End If

        ' With exactly one parameter column its first function column is selected as well, on top
        ' of whatever was picked above.
        If Me.list_ParameterColumn.Count = 1 Then
            DeSelectAllFunctionColumns()
            HitFunctionColumnSingleByColumn(Me.list_ParameterColumn(0).FunctionColumns(0))
        End If
    End Sub

    ''' <summary>
    ''' Collects the visible features of all sources whose conditions hold, with the 3D thread
    ''' paused for the whole pass and resumed before returning.
    ''' </summary>
    Private Function GetAllFeatures(list_sources As List(Of TSource_DMX)) As List(Of TBaseFeature)
        Dim allFeatures As New List(Of TBaseFeature)
        ThreadSync.PauseThread_3D_Only()

        For Each source As TSource_DMX In list_sources

            For Each feature As TBaseFeature In source.VisibleFeatures
                If feature.CheckConditions Then
                    allFeatures.Add(feature)
                End If
            Next
        Next

        ThreadSync.ResumeThread_3D_Only()
        Return allFeatures
    End Function

    ''' <summary>
    ''' Keeps one feature per IdentifyKey; a later feature with the same key replaces the earlier
    ''' one in the dictionary.
    ''' </summary>
    Private Function GetUniqueFeatures(allFeatures As List(Of TBaseFeature)) As List(Of TBaseFeature)
        Dim uniqueList As New List(Of TBaseFeature)

        Dim dDict As New Dictionary(Of String, TBaseFeature)

        For Each feature As TBaseFeature In allFeatures
            dDict.Item(feature.IdentifyKey) = feature
        Next

        uniqueList.AddRange(dDict.Values.ToArray)

        Return uniqueList
    End Function

    ''' <summary>
    ''' Clears the selection flag of every parameter column and asks each to clear its function
    ''' columns.
    ''' </summary>
    Private Sub DeselectAllParameterColumns()
        For Each parameterColumn As TProgrammerGridParameterColumn In Me.list_ParameterColumn
            parameterColumn.selected = False
            parameterColumn.DeselectAllFunctionColumns()
        Next
    End Sub

    ''' <summary>
    ''' Clears the selected cells in every row; cell state is what GetSelectedCells and the menus
    ''' read.
    ''' </summary>
    Private Sub DeSelectAllFunctionColumns()
        For Each row As TProgrammerGridRow In Me.list_Row
            row.DeSelectAllCells()
        Next
    End Sub

    ''' <summary>
    ''' Selects or deselects the cells in the first cell's function column across every row between
    ''' the two cells, inclusive. The last cell's column is ignored. Example: a start in row 5 and
    ''' an end in row 2 give step -1 over rows 5, 4, 3 and 2.
    ''' </summary>
    Private Sub SelectCellsFromFirstHitToLastHit(firstCell As TProgrammerGridCell, HitLastCell As TProgrammerGridCell, selectionOperation As Boolean)
        ' A) We get a View of a corresponding function Column which are shown on the display
        ' B) A loop through all rows. Necessary to keep a special row and column selection, when moving on the canvas
        ' C) Operation by knowing column and row, select every cell on both and in between

        Dim index_firstHitRow As Integer = Me.list_Row.IndexOf(firstCell.Row)
        Dim index_lastHitRow As Integer = Me.list_Row.IndexOf(HitLastCell.Row)

        Dim operationIncrease As Integer = 1
        If index_firstHitRow > index_lastHitRow Then operationIncrease = -1

        Dim funcCol As TProgrammerGridFunctionColumn = firstCell.Column
        ' part A) End

        If funcCol IsNot Me._HitFunctionColumn Then
            DeSelectAllFunctionColumns()
        End If

        Me._HitFunctionColumn = funcCol

        ' A start cell whose row is no longer in list_Row gives index -1, and nothing is selected.
        If index_firstHitRow >= 0 Then
            For iRow As Integer = index_firstHitRow To index_lastHitRow Step operationIncrease
                Me.list_Row.Item(iRow).SelectCell(funcCol, selectionOperation)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Selects, in every row, each cell whose function column has the same source name, ignoring
    ''' case, and the same ParameterID as the given column. _HitFunctionColumn ends as the column of
    ''' the last matching cell.
    ''' </summary>
    Private Sub HitFunctionColumnSingleByColumn(funcCol As TProgrammerGridFunctionColumn)
        For Each row As TProgrammerGridRow In Me.list_Row
            For Each cell As TProgrammerGridCell In row.Cells
                If cell.Column.SourceName.ToLower = funcCol.SourceName.ToLower And cell.Column.ParameterColumn.ParameterID = funcCol.ParameterColumn.ParameterID Then
                    cell.Selected = True
                    Me._HitFunctionColumn = cell.Column
                End If
            Next

        Next
    End Sub

    ''' <summary>
    ''' True for points in the 56 px header band across the full panel width.
    ''' </summary>
    Private Function IsPointInHeader(pt As Point) As Boolean
        Dim top_rec As New Rectangle(0, 0, Me.pDraw.Width, ROW_HEADER_HEIGHT * 2)
        If top_rec.Contains(pt) Then
            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' True for points in the name column over the full panel height, including the header band.
    ''' </summary>
    Private Function IsPointInLeftColumn(pt As Point) As Boolean
        Dim left_rec As New Rectangle(0, 0, ROW_HEADER_WIDTH, Me.pDraw.Height)
        If left_rec.Contains(pt) Then
            Return True
        End If

        Return False


    End Function

    ''' <summary>
    ''' Finds the function column for a source by parameter type and source name, taking the first
    ''' match in column order. For a subfixture ID of 0 the column's ParameterID must also equal the
    ''' source's subfixture ID; the by-type view passes the row's SubFixID and skips that check when
    ''' it is above 0.
    ''' </summary>
    Private Function GetFunctionColumn(ByVal Parameter As PARAMETER_TYPES, int_subfixtureID As Integer, ByVal SourceDMXName As String, subFIxIDFromSubFixture As Integer) As TProgrammerGridFunctionColumn
        For Each parameterColumn As TProgrammerGridParameterColumn In Me.list_ParameterColumn
            If parameterColumn.Parameter = Parameter And parameterColumn.ParameterID = int_subfixtureID And subFIxIDFromSubFixture = 0 Then
                For Each functionColumn As TProgrammerGridFunctionColumn In parameterColumn.FunctionColumns
                    If functionColumn.SourceName = SourceDMXName Then
                        Return functionColumn
                    End If
                Next
            ElseIf parameterColumn.Parameter = Parameter And subFIxIDFromSubFixture > 0 Then    'Bei by FIxtureTypes
                For Each functionColumn As TProgrammerGridFunctionColumn In parameterColumn.FunctionColumns
                    If functionColumn.SourceName = SourceDMXName Then
                        Return functionColumn
                    End If
                Next
            End If
        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' Finds the row under the point and lets it find its cell.
    ''' </summary>
    Private Function GetCellAtPoint(pt As Point) As TProgrammerGridCell
        Dim row As TProgrammerGridRow = GetRowAtPoint(pt)
        If row IsNot Nothing Then
            Return row.GetCellAtPoint(pt)
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' Returns the parameter type of the column whose rectangle holds the point, or -1 when none
    ''' does; MouseUp tests for values above -1.
    ''' </summary>
    Private Function GetParameterColumnAtPoint(pt As Point) As PARAMETER_TYPES

        For Each parameterColumn As TProgrammerGridParameterColumn In Me.list_ParameterColumn
            If parameterColumn.DrawRectangle.Contains(pt) Then
                Return parameterColumn.Parameter
            End If
        Next
        Return -1

    End Function

    Private Function GetParameterColumn(pt As Point) As TProgrammerGridParameterColumn

        For Each parameterColumn As TProgrammerGridParameterColumn In Me.list_ParameterColumn
            If parameterColumn.DrawRectangle.Contains(pt) Then
                Return parameterColumn
            End If
        Next
        Return Nothing

    End Function

    Private Function GetFunctionColumnAtPoint(pt As Point) As TProgrammerGridFunctionColumn

        For Each parameterColumn As TProgrammerGridParameterColumn In Me.list_ParameterColumn
            For Each functionColumn As TProgrammerGridFunctionColumn In parameterColumn.FunctionColumns
                If functionColumn.DrawRectangle.Contains(pt) Then
                    Return functionColumn
                End If
            Next
        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' A point counts for a row when it lies in either the row's data rectangle or its header
    ''' rectangle.
    ''' </summary>
    Private Function GetRowAtPoint(pt As Point) As TProgrammerGridRow
        For Each row As TProgrammerGridRow In Me.list_Row
            If row.DrawRectangle.Contains(pt) Then
                Return row
            End If

            If row.RowHeaderRectangle.Contains(pt) Then
                Return row
            End If

        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Builds the box from the content-anchored start point and the client-space end point,
    ''' swapping ends so width and height are never negative. Example: start (300, 200) with scroll
    ''' (100, 50) is (200, 150) on screen; an end at (120, 90) gives the box (120, 90, 80, 60).
    ''' </summary>
    Private Sub DrawSelectionBox(firstPoint As Point, LastPoint As Point)
        Dim clickX As Integer = firstPoint.X - Me.HScrollBar1.Value
        Dim clickY As Integer = firstPoint.Y - Me.VScrollBar1.Value
        Dim hX As Integer = LastPoint.X
        Dim hY As Integer = LastPoint.Y

        If LastPoint.X < clickX Then
            clickX = LastPoint.X
            hX = firstPoint.X - Me.HScrollBar1.Value
        End If

        If LastPoint.Y < clickY Then
            clickY = LastPoint.Y
            hY = firstPoint.Y - Me.VScrollBar1.Value
        End If

        Dim new_selection As New Rectangle(clickX, clickY, hX - clickX, hY - clickY)
        Me.selectionBox = new_selection
    End Sub

    ''' <summary>
    ''' While enabled during a left drag, scrolls 10 px per tick toward any edge the pointer is
    ''' beyond, clamps to the scroll ranges, and redraws the box only if a direction applied.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        Dim deltaValuePerClick As Integer = 10
        Dim valueHasChanged As Boolean = False

        Dim mousePos As Point = pDraw.PointToClient(Windows.Forms.Control.MousePosition)

        Dim hVal As Integer = Me.HScrollBar1.Value
        Dim vVal As Integer = Me.VScrollBar1.Value

        If mousePos.X > pDraw.Width Then
            hVal += deltaValuePerClick
            valueHasChanged = True

        End If

        If mousePos.X < ROW_HEADER_WIDTH Then
            hVal -= deltaValuePerClick
            valueHasChanged = True
        End If

        If mousePos.Y > pDraw.Height Then
            vVal += deltaValuePerClick
            valueHasChanged = True
        End If

        If mousePos.Y < (ROW_HEADER_HEIGHT * 2) Then
            vVal -= deltaValuePerClick
            valueHasChanged = True
        End If

        If hVal > Me.HScrollBar1.Maximum Then hVal = Me.HScrollBar1.Maximum
        If hVal < 0 Then hVal = 0

        If vVal > Me.VScrollBar1.Maximum Then vVal = Me.VScrollBar1.Maximum
        If vVal < 0 Then vVal = 0

        Me.HScrollBar1.Value = hVal
        Me.VScrollBar1.Value = vVal

        If valueHasChanged Then
            Me.DrawSelectionBox(Me.FirstClickAbsolut, Me.LastClickAbsolut)
            Me.pDraw.Invalidate()
        End If

    End Sub

    ''' <summary>
    ''' Collects the selected cells of all rows, in row order; rows that return no array are
    ''' skipped.
    ''' </summary>
    Private Function GetSelectedCells() As List(Of TProgrammerGridCell)
        Dim collectedCells As New List(Of TProgrammerGridCell)

        For Each gridRow As TProgrammerGridRow In Me.list_Row
            Dim cell_array() As TProgrammerGridCell = gridRow.GetSelectedCells

            If Not cell_array Is Nothing Then
                collectedCells.AddRange(cell_array)
            End If
        Next

        Return collectedCells
    End Function


    ''' <summary>
    ''' In the by-type view a selected cell stands for every fixture of that type, so each cell
    ''' expands to all sources in the current subfixture list with the same type GUID and the same
    ''' fixture library GUID. Other views return the cells' own sources.
    ''' </summary>
    Private Function GetSourcesFromCells(selCells As List(Of TProgrammerGridCell)) As List(Of TSource_DMX)
        Dim ret_sources As New List(Of TSource_DMX)

        'must look for Row/Subfixture! for not mixing 2 Fixtures

        If Me.ProgrammerViewMode <> ProgrammerViewModes.ViewByFixtureTypes Then
            For Each cell As TProgrammerGridCell In selCells
                ret_sources.Add(cell.Source)
            Next
        Else

            For Each cell As TProgrammerGridCell In selCells
                For Each gSubFix As TSubFixture In Me.list_SubFixtures
                    For Each source As TSource_DMX In gSubFix.GetSources
                        If source.IdentifyTypeGUID = cell.Source.IdentifyTypeGUID And source.SubFixture.ParentFixture.LibraryGuid = cell.Source.MyFixture.LibraryGuid Then
                            ret_sources.Add(source)
                        End If
                    Next
                Next
            Next
        End If

        Return ret_sources
    End Function

    ''' <summary>
    ''' Returns the sources of every cell under the given parameter column, expanded to all fixtures
    ''' of the same type in the by-type view as in GetSourcesFromCells.
    ''' </summary>
    Private Function GetAllSourcesOfParameterColumn(gridParaCol As TProgrammerGridParameterColumn) As List(Of TSource_DMX)
        Dim ret_sources As New List(Of TSource_DMX)

        If Me.ProgrammerViewMode <> ProgrammerViewModes.ViewByFixtureTypes Then
            For Each gridRow As TProgrammerGridRow In Me.list_Row
                For Each cell As TProgrammerGridCell In gridRow.Cells
                    If cell.Column.ParameterColumn Is gridParaCol Then
                        ret_sources.Add(cell.Source)
                    End If
                Next
            Next

        Else

            For Each gridRow As TProgrammerGridRow In Me.list_Row
                For Each cell As TProgrammerGridCell In gridRow.Cells
                    If cell.Column.ParameterColumn Is gridParaCol Then
                        For Each gSubFix As TSubFixture In Me.list_SubFixtures
                            For Each source As TSource_DMX In gSubFix.GetSources
                                If source.IdentifyTypeGUID = cell.Source.IdentifyTypeGUID And source.SubFixture.ParentFixture.LibraryGuid = cell.Source.MyFixture.LibraryGuid Then
                                    ret_sources.Add(source)
                                End If
                            Next
                        Next
                    End If

                Next
            Next

        End If

        Return ret_sources
    End Function

    ''' <summary>
    ''' Marks the selected channels as storable in the programmer; the next paint reads the flag
    ''' back into the cells.
    ''' </summary>
    Private Sub SelectToStoreToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SelectToStoreToolStripMenuItem.Click

        Dim cellCell As List(Of TProgrammerGridCell) = Me.GetSelectedCells()

        For Each cell As TProgrammerGridCell In cellCell
            cell.CanStore = False
            Me.programmerTools.Programmer_SetChannelCanStore(cell.Source, True)
        Next

        Me.pDraw.Invalidate()

    End Sub

    ''' <summary>
    ''' Clears the storable flag of the selected channels in the programmer.
    ''' </summary>
    Private Sub ReleaseSelectedCellsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReleaseSelectedCellsToolStripMenuItem.Click

        Dim cellCell As List(Of TProgrammerGridCell) = Me.GetSelectedCells()

        For Each cell As TProgrammerGridCell In cellCell
            cell.CanStore = False
            Me.programmerTools.Programmer_SetChannelCanStore(cell.Source, False)
        Next

        Me.pDraw.Invalidate()

    End Sub

    ''' <summary>
    ''' Removes the selected channels from the programmer and refreshes the feature list, since the
    ''' remaining values may change it.
    ''' </summary>
    Private Sub ClearSelectedCellsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearSelectedCellsToolStripMenuItem.Click

        Dim cellCell As List(Of TProgrammerGridCell) = Me.GetSelectedCells()

        For Each cell As TProgrammerGridCell In cellCell
            cell.CanStore = False
            Me.programmerTools.Programmer_ClearChannel(cell.Source)
        Next

        Me.pDraw.Invalidate()
        Me.UpdateFunctionList()
    End Sub


    ''' <summary>
    ''' Removes the selected channels from the programmer, leaving the cells' store flags to the
    ''' next paint, and refreshes the feature list.
    ''' </summary>
    Private Sub ClearSelectedValueTypeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearSelectedValueTypeToolStripMenuItem.Click
        Dim cellCell As List(Of TProgrammerGridCell) = Me.GetSelectedCells()

        For Each cell As TProgrammerGridCell In cellCell
            Me.programmerTools.Programmer_ClearChannel(cell.Source)
        Next

        Me.pDraw.Invalidate()
        Me.UpdateFunctionList()
    End Sub

    ''' <summary>
    ''' Leaves entering the value to the listener, which can read the selection through
    ''' ColumnSelectionChanged.
    ''' </summary>
    Private Sub SetValueToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SetValueToolStripMenuItem.Click
        RaiseEvent OnSetValueManuell(Me)
    End Sub

    ''' <summary>
    ''' Gathers the sources of the subfixture's fixture and its patched children, keeping only
    ''' subfixtures of patched fixtures whose SubFixID equals the given one.
    ''' </summary>
    Private Function GetAllSameSources_SubFixtureCombined(subFixture As TSubFixture) As List(Of TSource_DMX)
        Dim ChildList As New List(Of TSubFixture)
        ChildList.AddRange(GetSubFixturesWithPatchedChilds(subFixture))

        Dim returnList As New List(Of TSource_DMX)
        For Each child As TSubFixture In ChildList
            If child.ParentFixture.IsPatched Then
                If child.SubFixID = subFixture.SubFixID Then
                    returnList.AddRange(child.GetSources)
                End If
            End If
        Next

        Return returnList
    End Function

    ''' <summary>
    ''' Remaining pixels toScrollToVisible still has to scroll; positive moves right, negative moves
    ''' left.
    ''' </summary>
    Dim toScrollToVisible_Delta As Integer = 0

    ''' <summary>
    ''' Moves the horizontal scroll 15 px per tick toward the target, clamped to the scroll range,
    ''' and stops once the remaining distance crosses zero or is zero. Example: a distance of 40
    ''' goes 25, 10, -5, so three ticks scroll 45 px before the timer stops.
    ''' </summary>
    Private Sub toScrollToVisible_Tick(sender As Object, e As EventArgs) Handles toScrollToVisible.Tick
        Dim MAX_COUNT As Integer = 15

        If toScrollToVisible_Delta > 0 Then
            Me.toScrollToVisible_Delta -= MAX_COUNT
            Dim get_Value As Integer

            get_Value = Me.HScrollBar1.Value
            get_Value += MAX_COUNT

            If get_Value > Me.HScrollBar1.Maximum Then
                get_Value = Me.HScrollBar1.Maximum
            End If

            HScrollBar1.Value = get_Value

            If Me.toScrollToVisible_Delta < 0 Then
                Me.toScrollToVisible.Stop()
            End If

            Me.pDraw.Invalidate()

        ElseIf Me.toScrollToVisible_Delta < 0 Then
            Me.toScrollToVisible_Delta += MAX_COUNT
            Dim get_Value As Integer

            get_Value = Me.HScrollBar1.Value
            get_Value -= MAX_COUNT

            If get_Value < Me.HScrollBar1.Minimum Then
                get_Value = Me.HScrollBar1.Minimum
            End If

            HScrollBar1.Value = get_Value


            If Me.toScrollToVisible_Delta > 0 Then
                Me.toScrollToVisible.Stop()
            End If

            Me.pDraw.Invalidate()
        Else
            Me.toScrollToVisible.Stop()
        End If


    End Sub

End Class
