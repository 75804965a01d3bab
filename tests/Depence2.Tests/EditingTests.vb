Imports System.ComponentModel
Imports System.Reflection
Imports Depence_2
Imports V3D
Imports V3D.Objects
Imports Xunit

' The screens that show and edit the project's data through the grids, trees, property grids,
' boxes and faders of the control libraries, each used as a user would in an open session.
Public Class EditingTests
    Inherits OpenProjectTests

    ''' <summary>
    ''' The new cube is named at once so that later tree lookups and renames can tell one cube from
    ''' another; the cast fails if the call returns anything other than a T3DCube.
    ''' </summary>
    Private Shared Function AddCube(ByVal name As String) As T3DCube
        Dim cube = DirectCast(Core.GUIAction3D.AddSceneObject(GetType(T3DCube), True, True), T3DCube)
        cube.Name = name
        Return cube
    End Function

    ''' <summary>A patched fixture of one head (sub fixture) whose first channel has a dimmer feature over its whole range.</summary>
    Private Shared Function DimmedFixture(ByVal address As Integer) As TFixture
        ' Only DataSources(0) gets the feature, so every test built on this helper works on the
        ' fixture's first channel. The feature is a TFeature_Amber, identified by its IdentifyKey
        ' and Text of "Dimmer".
        Dim fixture = ScreenTests.PatchedFixture(address)
        Dim source = fixture.PatchedMode.DataSources(0)
        source.Features.Add(New Features.TFeature_Amber(source) With {.IdentifyKey = "Dimmer", .Text = "Dimmer"})
        ' The sub fixture's ParentFixture points back at the fixture that holds it, so the link
        ' runs both ways.
        fixture.SubFixtures.Add(New TSubFixture With {.ParentFixture = fixture})
        Return fixture
    End Function

    <Fact>
    Public Sub TheHierarchyListsAnAddedObjectAndRenamesAndSelectsItThere()
        ' The window is shown so that its tree has a laid-out state in which node bounds exist for
        ' the click below.
        Dim window = Screen(Of frmScreen_Hierachy)()
        window.Show()
        Try
            Dim tree = BehindTheCheck.Find(Of DevExpress.XtraTreeList.TreeList)(window, "TreeList")
            ' A second object is added first so that the tree has another row for the later click
            ' to select.
            Dim first = AddCube("First")
            Dim cube = AddCube("Stage block")
            ' The tree's nodes are keyed by the object's GUID, and Assert.Same shows that the
            ' row's record is the scene object itself and not a copy.
            Dim node = tree.FindNodeByKeyID(cube.GUID)
            Assert.Same(cube, tree.GetDataRecordByNode(node))

            ' The user edits the node's label.
            BehindTheCheck.Invoke(tree, "OnAfterLabelEdit", New NodeLabelEditEventArgs(node, "Riser"))
            ' Only the object's Name is checked, so this proves that a finished label edit is
            ' written through to the object.
            Assert.Equal("Riser", cube.Name)

            ' A click on the other object's row selects it in the project.
            Dim other = tree.FindNodeByKeyID(first.GUID)
            ' The point lies two pixels inside the node's top-left corner, so it falls within that
            ' row and not on its border.
            Click(tree, New Point(other.Bounds.Left + 2, other.Bounds.Top + 2))
            ' Single also proves that the click replaced the earlier selection rather than adding
            ' to it.
            Assert.Same(first, Selection.SelectedObjects.Values.Single())
        Finally
            ' Hiding inside Finally runs even when an assertion fails.
            window.Hide()
        End Try
    End Sub

    ''' <summary>
    ''' The window is never shown here; selecting the object is enough to set the grid's
    ''' SelectedObject.
    ''' </summary>
    <Fact>
    Public Sub TheObjectSettingsShowTheSelectedObjectAndAChangedValueReachesIt()
        Dim window = Screen(Of frmScreen_ObjectSettings)()
        Dim cube = AddCube("Stage block")
        SelectOnly(cube)
        ' Searching with searchAllChildren True finds the SNPropertyGrid however deeply it is
        ' nested; its Grid property is the control that holds the selection.
        Dim grid = window.Controls.Find("SnPropertyGrid1", True).Cast(Of SNPropertyGrid)().Single().Grid
        Assert.Same(cube, grid.SelectedObject)

        ' The user types a new name into the grid's Name row.
        Dim inner = grid.Controls.OfType(Of PropertyGrid)().Single()
        ' The inner PropertyGrid's SelectedObject may wrap the cube, so the name is read and
        ' written through TypeDescriptor, the same route the grid itself uses.
        Dim row = inner.SelectedObject
        Dim nameProperty = TypeDescriptor.GetProperties(row)("Name")
        Assert.Equal("Stage block", nameProperty.GetValue(row))
        ' Setting the value through the descriptor stands in for committing the grid row; the
        ' assert that follows proves the wrapper passes the change on to the cube.
        nameProperty.SetValue(row, "Riser")
        Assert.Equal("Riser", cube.Name)
    End Sub

    <Fact>
    Public Sub TheFixtureManagerListsTheFixturesAndAnEditedPositionReachesTheFixture()
        Dim window = Screen(Of frmScreen_FixtureManager)()
        window.Show()
        Try
            ' Two fixtures, patched at addresses 1 and 5, give the table exactly two rows to
            ' check.
            Dim fixtures = {ScreenTests.PatchedFixture(1), ScreenTests.PatchedFixture(5)}
            window.ShowAllFixturesToolStripMenuItem.PerformClick()

            Dim grid = window.DataGrid
            Assert.Equal(2, grid.Rows.Count)
            ' The column is found by its bound property name rather than its position, so the test
            ' does not depend on column order.
            Dim column = grid.Columns.Cast(Of DataGridViewColumn)().Single(Function(c) c.DataPropertyName = "UserPosition")
            ' Row 1 is expected to be fixtures(1), which relies on the table listing fixtures in
            ' the order they were patched.
            grid.CurrentCell = grid.Rows(1).Cells(column.Index)
            ' BeginEdit returns False when no editing control can be opened, and the assert
            ' catches that case.
            Assert.True(grid.BeginEdit(True))
            grid.EditingControl.Text = "Truss 2"
            ' EndEdit pushes the editing control's text into the bound item; without it the
            ' fixture would keep its old position.
            Assert.True(grid.EndEdit())
            Assert.Equal("Truss 2", fixtures(1).UserPosition)
        Finally
            window.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub TheFixtureManagerListsEachFixtureOfAModuleOnce()
        Dim window = Screen(Of frmScreen_FixtureManager)()
        window.Show()
        Try
            Dim fixtures = {ScreenTests.PatchedFixture(1), ScreenTests.PatchedFixture(5)}
            ' The user makes a module of the two with the viewport's object menu.
            SelectOnly(fixtures)
            Dim view = RenderView()
            ' Raising OnOpening lets the object menu prepare its items for the current selection,
            ' as a real right-click would, before one of them is clicked.
            BehindTheCheck.Invoke(view.ContextMenu_Object, "OnOpening", New CancelEventArgs())
            view.CreateFixtureModuleToolStripMenuItem.PerformClick()
            window.ShowAllFixturesToolStripMenuItem.PerformClick()
            ' Each row's bound item is a TFixtureManagerTableItem, and GetFixture maps it back to
            ' the fixture it shows.
            Dim listed = window.DataGrid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) DirectCast(r.DataBoundItem, TFixtureManagerTableItem).GetFixture()).ToList()
            ' Exactly three rows are expected: the module once and each of its two fixtures once,
            ' with no duplicate rows for fixtures inside the module.
            Assert.Equal({"Fixture Module", "Spot", "Spot"}, listed.Select(Function(f) f.Name))
            ' Skip(1) drops the module row, and the order of the remaining rows must match the
            ' order of the patched fixtures.
            Assert.Equal(fixtures, listed.Skip(1))
        Finally
            window.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub TheFixtureManagersLaserSourceNumbersStayWithTheFixturesLasers()
        Dim window = Screen(Of frmScreen_FixtureManager)()
        window.Show()
        Try
            ' The fixtures are patched at 1 + 4 * i for i from 0 to 3, that is at 1, 5, 9 and 13,
            ' and each laser is parented to its own fixture.
            Dim lasers = Enumerable.Range(0, 4).Select(Function(i) New TLaser With {.ParentObject = ScreenTests.PatchedFixture(1 + 4 * i)}).ToList()
            window.ShowAllFixturesToolStripMenuItem.PerformClick()
            ' Every row is selected, so the auto-increment numbers all four lasers.
            window.DataGrid.SelectAll()
            TypeIn("5")
            ' With 5 as the start and four selected rows, the numbers expected are 5, 6, 7 and 8.
            window.AutoIncrementLaserSourceIDToolStripMenuItem.PerformClick()
            ' The numbers are sorted before comparing, so the test does not depend on which laser
            ' gets which number; the text sort matches the numeric sort because each value is a
            ' single digit.
            Assert.Equal({"5", "6", "7", "8"}, lasers.Select(Function(l) CStr(l.LaserSource)).OrderBy(Function(x) x))
            ' The table filled again shows each fixture's number.
            window.ShowAllFixturesToolStripMenuItem.PerformClick()
            Dim column = window.DataGrid.Columns.Cast(Of DataGridViewColumn)().Single(Function(c) c.DataPropertyName = "LaserSource")
            ' Refilling the table rebuilds its rows from the fixtures, so this checks the stored
            ' numbers and not cells left over from the edit.
            Assert.Equal({"5", "6", "7", "8"}, window.DataGrid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(column.Index).Value)).OrderBy(Function(x) x))
        Finally
            ' Answer is cleared in Finally so that no dialog handler outlives this test.
            Answer = Nothing
            window.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub TheTransformationScreenMovesTheSelectedObject()
        Dim window = Screen(Of frmScreen_Transformation)()
        window.Show()
        Try
            Dim cube = AddCube("Stage block")
            SelectOnly(cube)
            Dim box = BehindTheCheck.Find(Of DControls.MeasureTextbox)(window, "tbPosX")
            ' A newly added cube sits at the origin, so "0" shows that the box already reflects
            ' the selected object.
            Assert.Equal("0", box.Text)
            box.Text = "250"
            BehindTheCheck.Find(Of Button)(window, "btnApply").PerformClick()
            ' 250 typed into the box becomes exactly 250.0 on X, so no unit conversion changes
            ' this value on its way to the cube.
            Assert.Equal(250.0F, cube.Position.X)
        Finally
            window.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub TheSelectionGroupsScreenMakesAGroupFromTheSelectedFixtures()
        Dim window = Screen(Of frmScreen_SelectionGroups)()
        window.Show()
        Try
            Dim fixtures = {ScreenTests.PatchedFixture(1), ScreenTests.PatchedFixture(5)}
            SelectOnly(fixtures)
            TypeIn("Front wash")
            window.btnGroupSelected.PerformClick()
            ' Single proves that one click made exactly one group.
            Dim group = Core.Session.Project.SelectionGroups.OfType(Of TSelectionGroup)().Single()
            Assert.Equal("Front wash", group.Name)
            ' The tree must list the new group itself as a record, not merely a node with the same
            ' name.
            Assert.Contains(window.TreeList.GetNodeList(), Function(n) window.TreeList.GetDataRecordByNode(n) Is group)
        Finally
            window.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub AFixtureTakenOutOfAGroupWithEditIsNotPlacedWhenTheGroupIsDroppedOnASchematicPage()
        Dim window = Screen(Of frmScreen_SelectionGroups)()
        window.Show()
        Try
            SelectOnly(ScreenTests.PatchedFixture(1), ScreenTests.PatchedFixture(5))
            TypeIn("Front wash")
            window.btnGroupSelected.PerformClick()
            ' The user right-clicks the group's row, picks Edit, deletes the first fixture's row and presses OK.
            Dim node = window.TreeList.GetNodeList().Single()
            ' The right-click selects the group row that the Edit menu item then acts on.
            Click(window.TreeList, New Point(node.Bounds.Left + 2, node.Bounds.Top + 2), MouseButtons.Right)
            Answer = Function(f)
                         ' Any other form is left to the default handling by returning False.
                         If Not TypeOf f Is dlgEditSelectionGroup Then Return False
                         Dim dialog = DirectCast(f, dlgEditSelectionGroup)
                         ' Row 0 is deleted, which removes one of the two fixtures from the group.
                         dialog.GridView1.SelectRow(0)
                         dialog.btnDelete.PerformClick()
                         dialog.btnOK.PerformClick()
                         Return True
                     End Function
            window.EditToolStripMenuItem.PerformClick()
            ' An empty dialog list shows that OK closed the edit dialog.
            Assert.Empty(BehindTheCheck.Dialogs)
            ' The user adds a schematic page and drags the group's row onto it.
            Dim schematic = Screen(Of frmScreen_SchematicView)()
            TypeIn("Stage")
            DirectCast(BehindTheCheck.Find(Of ToolStrip)(schematic, "ToolStrip2").Items("btnAddPage"), ToolStripButton).PerformClick()
            ' Pressing OK in the page options dialog creates the page, with "Stage" as the text
            ' typed beforehand.
            Press(Of frmGetSchematicViewOptions)("btnOK")
            ' The DataObject carries the tree node, as a drag from the tree would; the handler is
            ' called directly with Nothing as its sender.
            BehindTheCheck.Invoke(schematic, "pDraw_DragDrop", Nothing, New DragEventArgs(New DataObject(node), 0, 10, 10, DragDropEffects.Move, DragDropEffects.Move))
            ' Of the two fixtures only the one still in the group is placed, so the page holds
            ' exactly one item.
            Assert.Equal(1, Core.Session.Project.SchematicView.Pages.Single().Items.Count)
        Finally
            window.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub AValueSetWithTheProgrammersFaderShowsInTheDMXOutput()
        Dim programmer = Screen(Of frmScreen_Programmer)()
        programmer.Show()
        Dim output = Screen(Of frmScreen_DMXOutput)()
        output.Show()
        Try
            Dim fixture = DimmedFixture(1)
            Dim source = fixture.PatchedMode.DataSources(0)
            SelectOnly(fixture)

            ' The user picks the dimmer column in the programmer's grid.
            Dim columnChosen = programmer.GetType().GetMethods(BindingFlags.Instance Or BindingFlags.NonPublic).Single(Function(m) m.Name = "Event_ColumnSelectionChanged" AndAlso m.GetParameters().Length = 3)
            ' The arguments are the programmer grid, the one chosen source and that source's
            ' features, as a column pick in the grid would supply them.
            columnChosen.Invoke(programmer, {programmer.ProgrammerGrid1, New List(Of TSource_DMX) From {source}, source.Features.ToList()})

            ' ... and pushes the fader up by half its height.
            ShowControlTests.FaderUp(programmer)
            ' Index 0 of the output buffer is the fixture's channel 1. Half of the 0 to 255 range
            ' is about 127, and the range 125 to 130 allows for rounding of the fader position.
            Assert.InRange(CInt(DMX_Buffer.GetDMXOutput_ByChannel_Buffer4(0)), 125, 130)

            ' The DMX output shows it: a double click on channel 1 offers its value for editing.
            Dim grid = BehindTheCheck.Find(Of DMXOutputGrid)(output, "DmxOutputGrid1")
            grid.Size = New Size(48 * 10 + 30, 32 * 10)
            ' The mouse-move to (20, 12) puts the pointer over the cell that the later double
            ' click hits, at the same coordinates.
            BehindTheCheck.Invoke(grid, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 20, 12, 0))
            Using picture As New Bitmap(grid.Width, grid.Height)
                ' Drawing into a throwaway bitmap runs the grid's paint code once before the
                ' double click.
                grid.DrawToBitmap(picture, New Rectangle(Point.Empty, grid.Size))
            End Using
            Dim shown As String = Nothing
            BehindTheCheck.Answer = Function(f)
                                        ' The handler answers any form that has a TextBox, reads
                                        ' the offered value from it and cancels, so the output is
                                        ' never changed.
                                        Dim box = f.Controls.OfType(Of TextBox)().FirstOrDefault()
                                        If box Is Nothing Then Return False
                                        shown = box.Text
                                        f.DialogResult = DialogResult.Cancel
                                        Return True
                                    End Function
            BehindTheCheck.Invoke(grid, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 20, 12, 0))
            ' The value offered for editing must be the buffer's value in text form.
            Assert.Equal(CStr(DMX_Buffer.GetDMXOutput_ByChannel_Buffer4(0)), shown)
        Finally
            output.Hide()
            programmer.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub TheChannelPatchDialogEditsAChannelsHomeValue()
        Dim fixture = DimmedFixture(1)
        SelectOnly(fixture)
        BehindTheCheck.Answer = Function(f)
                                    If Not TypeOf f Is frmChannelPatch Then Return False
                                    Dim list = BehindTheCheck.Find(Of ListBox)(f, "ListBox1")
                                    ' Index 0 selects the first channel, the one DimmedFixture
                                    ' gave the dimmer feature.
                                    list.SelectedIndex = 0
                                    ' Delete Master with no master chosen deletes nothing.
                                    DirectCast(f, frmChannelPatch).btnDeleteMaster.PerformClick()
                                    Dim home = BehindTheCheck.Find(Of TextBox)(f, "txtHome")
                                    ' The box gets focus before its text changes so that it has
                                    ' something to validate when the children are validated.
                                    home.Focus()
                                    home.Text = "128"
                                    ' Leaving the box validates it; the dialog is not the active window here, so it is asked to.
                                    f.ValidateChildren()
                                    BehindTheCheck.Find(Of Button)(f, "btnClose").PerformClick()
                                    Return True
                                End Function
        Core.GUIActionControl.ShowChannelSettings(main)
        Assert.Empty(BehindTheCheck.Dialogs)
        ' The text "128" ends up as the number 128 on the channel's function.
        Assert.Equal(128, fixture.PatchedMode.DataSources(0).Function.DMXHomeValue)
    End Sub

    <Fact>
    Public Sub TheFixtureHangToolHangsTheObjectDroppedSinceTheLastCreate()
        ' The spline is added first so that it exists to be selected as the hanging path on each
        ' pass.
        Dim spline = Core.GUIAction3D.AddSceneObject(GetType(TCircleSpline), True, True)
        Dim cube = AddCube("Truss block")
        Dim sphere = Core.GUIAction3D.AddSceneObject(GetType(T3DSphere), True, True)
        Dim window = Screen(Of frmScreen_ToolSettings)()
        window.Show()
        Try
            ' The hang tool is opened through the main window's Tools menu, and it appears inside
            ' the tool settings window.
            Click(main.ToolsToolStripMenuItem, main.FixtureHangToolStripMenuItem)
            Dim tool = AllControls(window).OfType(Of FixtureHangTool)().Single()
            Dim bar = BehindTheCheck.Find(Of DControls.HorzImageList)(tool, "HorzImageList1")
            ' The user drags the object from the scene past the bar's last entry, picks the spline and presses Create.
            For Each hung In {cube, sphere}
                ' Setting this flag marks the drop as falling past the bar's last entry, so the
                ' dropped object is added as a new entry rather than replacing one.
                bar.DragDropAddingNewItemDrop = True
                ' The data is stored under the full name of the TNullObject array type, holding an
                ' array with just the object being hung.
                BehindTheCheck.Invoke(tool, "HorzImageList1_DragDrop", bar, New DragEventArgs(New DataObject(GetType(TNullObject()).FullName, {hung}), 0, 0, 0, DragDropEffects.Move, DragDropEffects.Move))
                ' The spline is selected before Create is pressed, as the path on which objects
                ' are hung.
                SelectOnly(spline)
                BehindTheCheck.Find(Of Button)(tool, "Button1").PerformClick()
            Next
            ' Each object's template in the scene and its one copy on the spline.
            Assert.Equal(3, Core.Session.Project.AllObjects.OfType(Of T3DCube)().Count())
            Assert.Equal(3, Core.Session.Project.AllObjects.OfType(Of T3DSphere)().Count())
        Finally
            window.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub TheChannelPatchDialogsResetSetsTheChannelBackToItsDefaults()
        Dim fixture = DimmedFixture(1)
        ' A home value of 77, not 0, makes the reset visible.
        fixture.PatchedMode.DataSources(0).Function.DMXHomeValue = 77
        SelectOnly(fixture)
        Dim pressed As Boolean = False
        BehindTheCheck.Answer = Function(f)
                                    ' Any other form, here the reset's question, is answered by
                                    ' pressing its Yes button.
                                    If Not TypeOf f Is frmChannelPatch Then Return PressText(f, "Yes")
                                    ' The dialog stays open while its question is answered.
                                    If pressed Then Return True
                                    ' The flag makes the reset and close run only once, however
                                    ' often the dialog is offered again.
                                    pressed = True
                                    DirectCast(f, frmChannelPatch).btnReset.PerformClick()
                                    BehindTheCheck.Find(Of Button)(f, "btnClose").PerformClick()
                                    Return True
                                End Function
        Core.GUIActionControl.ShowChannelSettings(main)
        ' After the reset the home value is back to 0.
        Assert.Equal(0, fixture.PatchedMode.DataSources(0).Function.DMXHomeValue)
        Assert.Empty(BehindTheCheck.Dialogs)
    End Sub

    <Fact>
    Public Sub TheArrangeToolTurnsTheObjectsOnTheSplineByTheTypedAngle()
        Dim spline = DirectCast(Core.GUIAction3D.AddSceneObject(GetType(TCircleSpline), True, True), TSpline3D)
        spline.Points.AddRange({New SlimDX.Vector3(0, 0, 0), New SlimDX.Vector3(0, 0, 1000)})
        Dim cubes = {AddCube("Left"), AddCube("Right")}
        Dim window = Screen(Of frmScreen_ToolSettings)()
        window.Show()
        Try
            SelectOnly(cubes)
            ' Arranging the selection opens the arrange tool in the tool settings window.
            Core.GUIAction3D.ArrangeSelectedObjects()
            Dim tool = AllControls(window).OfType(Of ArrangeTool)().Single()
            ' The user drags the spline onto its box, turns on live arranging and types 45 as the Y angle.
            BehindTheCheck.Invoke(tool.edSpline, "OnDragOver", New DragEventArgs(New DataObject(GetType(TNullObject()).FullName, New TNullObject() {spline}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.None))
            ' With live arranging on, the Y angle applies as soon as it is committed, with no
            ' separate apply step.
            tool.cbRealtimeSpline.Checked = True
            ' A double click opens the value's inline TextBox, which the next line finds.
            BehindTheCheck.Invoke(tool.edSplineRotOffY, "OnDoubleClick", EventArgs.Empty)
            Dim box = tool.edSplineRotOffY.Controls.OfType(Of TextBox)().Single()
            box.Text = "45"
            ' Enter commits the typed text.
            BehindTheCheck.Invoke(box, "OnKeyDown", New KeyEventArgs(Keys.Enter))
            ' The second cube sits at the spline's far end, at Z 1000.
            Assert.Equal(1000.0F, cubes(1).Position.Z)
            ' The angle is compared to two decimal places.
            Assert.Equal(45.0F, cubes(1).Rotation_Y, 2)
        Finally
            window.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub TheTerrainSurfaceToolShowsFlattenAgainWhenOpenedAgain()
        Dim window = Screen(Of frmScreen_ToolSettings)()
        window.Show()
        Try
            ' Opened as the Terrains module would open it; the user picks the fifth button, Flatten.
            TEvent.Raise_ShowToolSetting(Me, New TerrainSurfaceTool(Core.Session.V3DEngine.Toolset.TerrainTool))
            Dim buttons = AllControls(window).OfType(Of TerrainSurfaceTool)().Single().btnToolType
            ' At nine tenths of the width, on a strip of five buttons of equal width, the click
            ' lands in the last fifth: for a width of 250, x is 225, inside 200 to 250, which is
            ' index 4.
            Click(buttons, New Point(buttons.Width * 9 \ 10, buttons.Height \ 2))
            ' A fresh tool control is shown, so its selected button can only come from the terrain
            ' tool's stored Mode.
            TEvent.Raise_ShowToolSetting(Me, New TerrainSurfaceTool(Core.Session.V3DEngine.Toolset.TerrainTool))
            Assert.Equal(4, AllControls(window).OfType(Of TerrainSurfaceTool)().Single().btnToolType.SelectedIndex)
            Assert.Equal(TerrainToolMode.Flatten, Core.Session.V3DEngine.Toolset.TerrainTool.Mode)
        Finally
            window.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub TheTerrainMeshPainterShowsTheTypedNumberWhenOpenedAgain()
        Dim window = Screen(Of frmScreen_ToolSettings)()
        window.Show()
        Try
            ' Opened as the Terrains module would open it; the user types 7 as the number of meshes.
            TEvent.Raise_ShowToolSetting(Me, New TerrainMeshPainterTool(Core.Session.V3DEngine.Toolset.TerrainMeshPainter))
            Dim number = AllControls(window).OfType(Of TerrainMeshPainterTool)().Single().edNumber
            ' A double click opens the inline TextBox in which the number is typed.
            BehindTheCheck.Invoke(number, "OnDoubleClick", EventArgs.Empty)
            Dim box = number.Controls.OfType(Of TextBox)().Single()
            box.Text = "7"
            BehindTheCheck.Invoke(box, "OnKeyDown", New KeyEventArgs(Keys.Enter))
            TEvent.Raise_ShowToolSetting(Me, New TerrainMeshPainterTool(Core.Session.V3DEngine.Toolset.TerrainMeshPainter))
            ' The fresh control reads its value back as the Double 7.0 from the painter's Number.
            Assert.Equal(7.0, AllControls(window).OfType(Of TerrainMeshPainterTool)().Single().edNumber.Value)
            Assert.Equal(7, Core.Session.V3DEngine.Toolset.TerrainMeshPainter.Number)
        Finally
            window.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub TheTerrainMeshPainterTakesADropOnItsFirstMesh()
        Dim window = Screen(Of frmScreen_ToolSettings)()
        Dim painter = Core.Session.V3DEngine.Toolset.TerrainMeshPainter
        ' One mesh entry gives the strip a first item to replace; the file name need not exist on
        ' disk.
        painter.MeshList.Add(New TMeshPainterItem With {.Filename = New IO.FileInfo("Tree.DePack")})
        window.Show()
        Try
            TEvent.Raise_ShowToolSetting(Me, New TerrainMeshPainterTool(painter))
            Dim strip = AllControls(window).OfType(Of TerrainMeshPainterTool)().Single().HorzImageList1
            ' A package from the library is dragged over the first mesh to replace it.
            Dim over As Point = strip.PointToScreen(New Point(10, 10))
            ' The DataObject is empty and the effect starts as None, so Copy afterwards was set by
            ' the drag-over handler.
            Dim e As New DragEventArgs(New DataObject(), 0, over.X, over.Y, DragDropEffects.Copy, DragDropEffects.None)
            BehindTheCheck.Invoke(strip, "OnDragOver", e)
            ' Index 0 marks the first mesh as the one the drop would replace.
            Assert.Equal(0, strip.DragDropReplaceItem)
            Assert.Equal(DragDropEffects.Copy, e.Effect)
        Finally
            window.Hide()
            ' MeshList belongs to the session's painter and not to the window, so it is emptied
            ' for the tests that follow.
            painter.MeshList.Clear()
        End Try
    End Sub

    <Fact>
    Public Sub ObjectSettingsImportedFromAHungLightLeaveTheLightOutsideTheTruss()
        Dim truss = AddCube("Truss")
        Dim hung = Core.GUIAction3D.AddSceneObject(GetType(TLight), True, True)
        hung.ParentObject = truss
        ' A GUID in "N" form gives a temporary file name that no other run uses.
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".xml")
        ' The user exports the hung light's settings and imports them into a light standing alone.
        SelectOnly(hung)
        Dim settings = AllControls(Screen(Of frmScreen_ObjectSettings)()).OfType(Of BasicObjectsControl)().Single()
        ' The handler picks the temporary file in a save dialog.
        BehindTheCheck.Answer = Function(f) PickFile(f, file, "Save")
        settings.ExportObjectSettingsToXMLToolStripMenuItem.PerformClick()
        ' With no arguments, the selection is cleared before the lone light is added.
        SelectOnly()
        Dim light = Core.GUIAction3D.AddSceneObject(GetType(TLight), True, True)
        BehindTheCheck.Answer = Function(f) PickFile(f, file, "Open")
        settings.ImportObjectSettingsToolStripMenuItem.PerformClick()
        ' Saving and opening the project again checks the stored state rather than only what is in
        ' memory.
        Assert.True(Core.GUIActionControl.SaveProject())
        Dim project As String = IO.Path.Combine(Globals.Folders.Path_CurrentProjectFinal.FullName, Core.CurrentProjectFileTitle)
        BehindTheCheck.Answer = Function(f) PickFile(f, project, "Open")
        Core.GUIActionControl.OpenProjectFromDialog()
        ' The light is looked up by GUID in the reopened project, where it must have no parent.
        Assert.Null(Core.Session.Project.FindObjectByGUID(light.GUID).ParentObject)
    End Sub

    <Fact>
    Public Sub TheChannelPatchDialogsSettingsAreKeptWhenTheProjectIsSavedAndOpened()
        SelectOnly(DimmedFixture(1))
        BehindTheCheck.Answer = Function(f)
                                    If Not TypeOf f Is frmChannelPatch Then Return False
                                    BehindTheCheck.Find(Of ListBox)(f, "ListBox1").SelectedIndex = 0
                                    BehindTheCheck.Find(Of CheckBox)(f, "chkIsSnap").Checked = True
                                    ' The priority is chosen by its text, "HTP".
                                    BehindTheCheck.Find(Of ComboBox)(f, "cmbPriority").SelectedItem = "HTP"
                                    ' The delay is set as 2 and read back after reopening as the
                                    ' Single 2.0.
                                    BehindTheCheck.Find(Of NumericUpDown)(f, "nudDelay").Value = 2
                                    BehindTheCheck.Find(Of Button)(f, "btnClose").PerformClick()
                                    Return True
                                End Function
        Core.GUIActionControl.ShowChannelSettings(main)
        Assert.True(Core.GUIActionControl.SaveProject())
        Dim file As String = IO.Path.Combine(Globals.Folders.Path_CurrentProjectFinal.FullName, Core.CurrentProjectFileTitle)
        BehindTheCheck.Answer = Function(f) PickFile(f, file, "Open")
        Core.GUIActionControl.OpenProjectFromDialog()
        Dim channel = Core.Session.Project.AllFixtures.Single().PatchedMode.DataSources(0).Function
        Assert.True(channel.Snap)
        Assert.Equal(TFixtureFunction.ChannelPrioritys.HTP, channel.Priority)
        Assert.Equal(2.0F, channel.ChannelDelay)
        Assert.Empty(BehindTheCheck.Dialogs)
    End Sub

    <Fact>
    Public Sub TheArrangeToolsMatrixFromTheRightTopCornerFillsEveryLayer()
        ' The tool is created on its own and never shown; Using disposes of it.
        Using tool As New ArrangeTool
            ' Two by two by two cells, row by row from the right top corner, front to back.
            Dim choice = Function(enumName As String, value As String) [Enum].Parse(GetType(ArrangeTool).GetNestedType(enumName, BindingFlags.NonPublic), value)
            ' Two by two by two gives eight cells.
            Dim cells = DirectCast(BehindTheCheck.Invoke(tool, "CreateArray", 2, 2, 2, choice("StartCorners", "RightTop"), choice("OrientationTypes", "Horizontal"), choice("ZOrders", "Front_to_Back")), List(Of SlimDX.Vector3))
            ' Eight distinct cells mean that no two coincide, so both layers are filled
            ' completely.
            Assert.Equal(8, cells.Distinct().Count())
        End Using
    End Sub

End Class
