Imports Depence_2
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports SlimDX
Imports V3D
Imports V3D.Objects
Imports Xunit

' Jobs that move objects in the scene's hierarchy or build on the objects and fixtures chosen
' there: grouping, dragging in the hierarchy and their undo, a fixture track made from the
' selected fixtures, and the meshes that share a material.
Public Class HierarchyTests
    Inherits OpenProjectTests

    ''' <summary>
    ''' Tests that drive the scene hierarchy through the main menus, the hierarchy and settings
    ''' windows, and undo, checking parent links, world positions, selection and project contents
    ''' after each step. Most tests build cubes with AddCube, select them with SelectOnly, and click
    ''' a menu item, because each command acts on the current selection. Any dialog a command opens
    ''' is answered by the BehindTheCheck.Answer function or the Press call set up before the click.
    ''' Other tests cover fixture tracks and their blocks, choosing meshes by material, schematic
    ''' pages and selection groups after undo, focusing the view, package import, and edits made on
    ''' duplicates.
    ''' </summary>
    Private Shared Function AddCube(ByVal x As Single, ByVal y As Single, ByVal z As Single) As T3DCube
        ' AddSceneObject is given only a type, so its result is cast back to T3DCube to set
        ' Position and to give the test a typed handle; the cube is moved only after it has been
        ' added.
        Dim cube = DirectCast(Core.GUIAction3D.AddSceneObject(GetType(T3DCube), True, True), T3DCube)
        cube.Position = New Vector3(x, y, z)
        Return cube
    End Function

    Private Shared Sub AssertAt(ByVal o As TNullObject, ByVal x As Single, ByVal y As Single, ByVal z As Single)
        ' Uses the world-space position, so the check stays the same whatever parent the object
        ' has; the tests expect grouping, dragging and undo to change the parent but leave the
        ' object where it was in the scene.
        Dim p = o.GetWorldSpacePosition()
        ' Passes when the points are less than 0.01 apart, e.g. (100.004, 0, 0) against (100, 0,
        ' 0) is 0.004 apart; on failure the message gives the actual coordinates.
        Assert.True((p - New Vector3(x, y, z)).Length() < 0.01, $"{o.Name} is at ({p.X}, {p.Y}, {p.Z}), not ({x}, {y}, {z}).")
    End Sub

    <Fact>
    Public Sub GroupAndUngroupKeepTheObjectsWhereTheyAreAndUndoOfTheGroupFreesThem()
        ' The two cubes differ in x and z and neither sits at the origin, so any shift caused by a
        ' change of parent shows up in AssertAt.
        Dim a = AddCube(100, 0, 0)
        Dim b = AddCube(300, 0, 40)
        SelectOnly(a, b)
        Click(main.EditToolStripMenuItem, main.GroupSelectedToolStripMenuItem)
        ' After Group the selection holds only the new group, and Single fails if it holds
        ' anything else.
        Dim group = Selection.SelectedObjects.Values.Single()
        Assert.Same(group, a.ParentObject)
        AssertAt(a, 100, 0, 0)
        AssertAt(b, 300, 0, 40)

        ' Undo of the grouping must remove the group object from the project, leave the cube with
        ' no parent, and keep both cubes in place.
        Click(main.EditToolStripMenuItem, main.UndoToolStripMenuItem)
        Assert.DoesNotContain(group, Core.Session.Project.AllObjects)
        Assert.Null(a.ParentObject)
        AssertAt(a, 100, 0, 0)
        AssertAt(b, 300, 0, 40)

        ' Both cubes are selected again before grouping; the Ungroup that follows acts on the new
        ' group, which is then the selection.
        SelectOnly(a, b)
        Click(main.EditToolStripMenuItem, main.GroupSelectedToolStripMenuItem)
        Click(main.EditToolStripMenuItem, main.UngroupSelectedToolStripMenuItem)
        Assert.Null(b.ParentObject)
        AssertAt(a, 100, 0, 0)
        AssertAt(b, 300, 0, 40)

        ' A group inside another: Undo of its ungroup puts it back there, with its children.
        SelectOnly(a, b)
        Click(main.EditToolStripMenuItem, main.GroupSelectedToolStripMenuItem)
        group = Selection.SelectedObjects.Values.Single()
        ' The inner group and a third cube at z = -200 are grouped into an outer group, making a
        ' two-level hierarchy.
        SelectOnly(group, AddCube(0, 0, -200))
        Click(main.EditToolStripMenuItem, main.GroupSelectedToolStripMenuItem)
        Dim outer = Selection.SelectedObjects.Values.Single()
        SelectOnly(group)
        ' Ungrouping the inner group alone moves its children up one level, into the outer group,
        ' as the next assertion checks.
        Click(main.EditToolStripMenuItem, main.UngroupSelectedToolStripMenuItem)
        Assert.Same(outer, a.ParentObject)
        ' Undo must restore both levels: the inner group under the outer one and both cubes under
        ' the inner group, at their old world positions.
        Click(main.EditToolStripMenuItem, main.UndoToolStripMenuItem)
        Assert.Same(outer, group.ParentObject)
        Assert.Same(group, a.ParentObject)
        Assert.Same(group, b.ParentObject)
        AssertAt(a, 100, 0, 0)
        AssertAt(b, 300, 0, 40)
    End Sub

    <Fact>
    Public Sub AnObjectDraggedOntoAnotherInTheHierarchyStaysWhereItIsAndUndoTakesItBack()
        ' The window is shown so that the tree has laid-out rows whose Bounds give the drop point
        ' used below.
        Dim window = Screen(Of frmScreen_Hierachy)()
        window.Show()
        Try
            Dim a = AddCube(100, 0, 0)
            Dim b = AddCube(300, 0, 40)
            Dim tree = BehindTheCheck.Find(Of TreeList)(window, "TreeList")
            ' Nodes are looked up by the object's GUID, which the tree uses as its key.
            Dim node = tree.FindNodeByKeyID(a.GUID)
            Dim target = tree.FindNodeByKeyID(b.GUID)

            ' The tree's drag of the node, let go over the other object's row.
            BehindTheCheck.Invoke(window, "TreeList_BeforeDragNode", tree, New BeforeDragNodeEventArgs(node))
            ' Fills the tree's non-public _dragNodes list through reflection, the list a real
            ' mouse drag would fill, so that the drop treats node as the node being dragged.
            GetType(TreeList).GetField("_dragNodes", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(tree, New List(Of TreeListNode) From {node})
            ' Aims two pixels inside the target row's top-left corner and converts that point to
            ' screen coordinates, since DragEventArgs carries screen coordinates.
            Dim p = tree.PointToScreen(New Point(target.Bounds.Left + 2, target.Bounds.Top + 2))
            ' Key state 0, with Move as both the allowed and the current effect, which is a plain
            ' move drop.
            BehindTheCheck.Invoke(tree, "OnDragDrop", New DragEventArgs(New DataObject(node), 0, p.X, p.Y, DragDropEffects.Move, DragDropEffects.Move))
            BehindTheCheck.Invoke(window, "TreeList_AfterDragNode", tree, New AfterDragNodeEventArgs(node))
            Assert.Same(b, a.ParentObject)
            AssertAt(a, 100, 0, 0)

            ' Undo of the drag must make the cube a root object again without moving it.
            Click(main.EditToolStripMenuItem, main.UndoToolStripMenuItem)
            Assert.Null(a.ParentObject)
            AssertAt(a, 100, 0, 0)
        Finally
            window.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub AGroupCutAndPastedOntoItsOwnChildStaysItsParent()
        Dim a = AddCube(100, 0, 0)
        Dim b = AddCube(300, 0, 40)
        SelectOnly(a, b)
        Click(main.EditToolStripMenuItem, main.GroupSelectedToolStripMenuItem)
        Dim group = Selection.SelectedObjects.Values.Single()
        Dim window = Screen(Of frmScreen_Hierachy)()
        ' Cut takes the group, which is selected after grouping; the paste then targets the
        ' group's own child, and the group must stay the child's parent and stay at the root.
        window.CutToolStripMenuItem.PerformClick()
        SelectOnly(a)
        window.PasteToolStripMenuItem.PerformClick()
        Assert.Same(group, a.ParentObject)
        Assert.Null(group.ParentObject)
    End Sub

    <Fact>
    Public Sub AFixtureTrackMadeFromTheSelectedFixturesHoldsThemAndTakesABlock()
        Dim seq As New TSequence(Core.Session.Project) With {.Name = "Opening"}
        ' The sequence is added to the project's show content before it is loaded into the
        ' timeline form.
        Core.Session.Project.AllShowContentObjects.Add(seq)
        Using screen As New frmScreen_SequencerTimeLine
            screen.Show()
            TEvent.Raise_LoadSequenceInSequencerForm(seq)
            Dim fixtures = {ScreenTests.PatchedFixture(1), ScreenTests.PatchedFixture(5)}
            For Each f In fixtures
                ' Each fixture gets a sub fixture pointing back to it, and its first data source
                ' is faded to DMX 128, so both fixtures hold programmer values; the block check
                ' below expects both in the block's scene.
                f.SubFixtures.Add(New TSubFixture With {.ParentFixture = f})
                Core.Session.Project.ProgrammerTools.Programmer_FadeTo({New TFadeCommand(f.PatchedMode.DataSources(0), TChaseChannel.FADE_VALUE_TYPES.FADE_VALUE_BY_DMX, 128, 0)})
            Next
            SelectOnly(fixtures)
            ' Answers only a form that has a text box: it names the new track "Front" and sets OK;
            ' any form without a text box is left unanswered.
            BehindTheCheck.Answer = Function(f)
                                        Dim box = f.Controls.OfType(Of TextBox)().FirstOrDefault()
                                        If box Is Nothing Then Return False
                                        box.Text = "Front"
                                        f.DialogResult = DialogResult.OK
                                        Return True
                                    End Function
            screen.NewFixtureTrackFromSelectedFixturesToolStripMenuItem.PerformClick()
            ' The sequence must now hold exactly one track, a fixture group track, whose group
            ' resolves to the two selected fixtures.
            Dim track = Assert.IsType(Of TTrack_FixtureGroup)(seq.TracksInHirachy.Single())
            Assert.Equal(2, FixtureTools.GetFixturesFromSelectionGroup(track.FixtureGroup).Count)

            ' A block drawn on the track from 2 to 6 seconds.
            Dim timeLine = screen.TimeLine1
            ' Refresh and DoEvents let the timeline paint and lay out before time is converted to
            ' pixels.
            timeLine.Refresh()
            Application.DoEvents()
            ' Each step is (handler suffix, buttons, time in seconds): hover at 2 s, press at 2 s,
            ' drag through 4 s to 6 s, release at 6 s.
            For Each step_ In {("Move", MouseButtons.None, 2.0), ("Down", MouseButtons.Left, 2.0), ("Move", MouseButtons.Left, 4.0), ("Move", MouseButtons.Left, 6.0), ("Up", MouseButtons.Left, 6.0)}
                ' The time is taken relative to TimeLeft, so with TimeLeft at 0 a time of 2.0 s
                ' becomes TimeToPixel(2.0); y = 20 is used for every step.
                Dim px = timeLine.TimeToPixel(step_.Item3 - timeLine.TimeLeft)
                ' The handler name is built as "pBlock_Mouse" plus Move, Down or Up; moves report
                ' 0 clicks and presses or releases report 1.
                BehindTheCheck.Invoke(timeLine, "pBlock_Mouse" & step_.Item1, timeLine.pBlock, New MouseEventArgs(step_.Item2, If(step_.Item1 = "Move", 0, 1), px, 20, 0))
            Next
            ' The drag must have made exactly one block, of the scene-holding kind, whose scene
            ' uses both fixtures.
            Dim block = Assert.IsType(Of TBlock_WithScene)(Assert.Single(track.Blocks))
            Assert.Equal(2, block.Scene.GetUsedFixtures().Count)
        End Using
    End Sub

    <Fact>
    Public Sub SelectMeshesWithTheSameMaterialSelectsTheModelsThatShareIt()
        Dim window = Screen(Of frmScreen_ObjectSettings)()
        Dim a = AddCube(0, 0, 0)
        Dim b = AddCube(200, 0, 0)
        Dim c = AddCube(400, 0, 0)
        ' b shares a's material, as the meshes of an imported model share their file's material;
        ' c keeps the one it was made with.
        b.Material = a.Material
        SelectOnly(a)
        ' The mesh settings control is searched for inside the "cContainer" control and its
        ' children, and Single requires exactly one.
        Dim settings = window.Controls.Find("cContainer", True).Single().Controls.OfType(Of MeshObjectsControl)().Single()
        settings.SelectAllMeshesWithSameMaterialToolStripMenuItem.PerformClick()
        ' Names are sorted before comparing because the selection's order is not fixed; c must not
        ' be selected.
        Assert.Equal({a.Name, b.Name}, Selection.SelectedObjects.Values.Select(Function(o) o.Name).OrderBy(Function(n) n).ToArray())
    End Sub

    <Fact>
    Public Sub SelectMeshesWithTheSameMaterialSelectsTheImportedMeshesOfTheFilesMaterial()
        Dim model = IO.Path.Combine(IO.Path.GetDirectoryName(BehindTheCheck.NewProjectFile().FullName), "posts.obj")
        ' A minimal OBJ file with two named objects, Left and Right, each a single triangle; OBJ
        ' vertex indices are 1-based and shared across the file, so the second face uses vertices
        ' 4 to 6, and the trailing empty string ends the file with a newline.
        IO.File.WriteAllText(model, String.Join(vbLf, "o Left", "v 0 0 0", "v 1 0 0", "v 1 5 0", "f 1 2 3", "o Right", "v 9 0 0", "v 10 0 0", "v 10 5 0", "f 4 5 6", ""))
        ' The file dialog titled or labelled "Open" is answered with the model's path before the
        ' import menu item is clicked.
        BehindTheCheck.Answer = Function(f) PickFile(f, model, "Open")
        Click(main.ObjectsToolStripMenuItem, main.Import3DModelToolStripMenuItem1)
        SelectOnly(Core.Session.Project.All3DModels.First(Function(m) m.Name = "Left"))
        Dim settings = Screen(Of frmScreen_ObjectSettings)().Controls.Find("cContainer", True).Single().Controls.OfType(Of MeshObjectsControl)().Single()
        settings.SelectAllMeshesWithSameMaterialToolStripMenuItem.PerformClick()
        Assert.Equal({"Left", "Right"}, Selection.SelectedObjects.Values.Select(Function(o) o.Name).OrderBy(Function(n) n).ToArray())
    End Sub

    <Fact>
    Public Sub TheMaterialPageShowsTheMaterialTypeChosenLast()
        Dim window = Screen(Of frmScreen_ObjectSettings)()
        Dim a = AddCube(0, 0, 0)
        Dim b = AddCube(200, 0, 0)
        SelectOnly(a, b)
        Dim settings = window.Controls.Find("cContainer", True).Single().Controls.OfType(Of MeshObjectsControl)().Single()
        ' Index 1 switches the control to the material page, where the type menu items act on the
        ' selected objects' materials.
        settings.buttonGroup.SelectedIndex = 1
        settings.WaterShaderToolStripMenuItem.PerformClick()
        settings.PBRMaterialToolStripMenuItem.PerformClick()
        ' Water is picked first and PBR second, so the label must show the later choice, with both
        ' cubes' materials in the grid.
        Assert.Equal("PBR Material", settings.lbType.Text)
        Assert.Equal({a.Material, b.Material}, settings.SnPropertyGrid1.Grid.SelectedObjects)
    End Sub

    <Fact>
    Public Sub DeleteSelectedInTheHierarchyTakesTheObjectsRowOutOfTheTree()
        Dim window = Screen(Of frmScreen_Hierachy)()
        window.Show()
        Try
            Dim a = AddCube(100, 0, 0)
            SelectOnly(a)
            ' The delete confirmation is answered Yes.
            BehindTheCheck.Answer = Function(f) PressText(f, "Yes")
            window.DeleteSelectedToolStripMenuItem.PerformClick()
            Assert.DoesNotContain(a, Core.Session.Project.AllObjects)
            ' Deleting must also drop the object's row, so looking up its GUID in the tree returns
            ' Nothing.
            Assert.Null(BehindTheCheck.Find(Of TreeList)(window, "TreeList").FindNodeByKeyID(a.GUID))
        Finally
            window.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub UndoOfAGroupDeletedInTheHierarchyPutsItsChildrenBackInItWhereTheyWere()
        Dim a = AddCube(100, 0, 0)
        Dim b = AddCube(300, 0, 40)
        SelectOnly(a, b)
        Click(main.EditToolStripMenuItem, main.GroupSelectedToolStripMenuItem)
        Dim group = Selection.SelectedObjects.Values.Single()
        BehindTheCheck.Answer = Function(f) PressText(f, "Yes")
        ' Deleting the group also removes its children from the project, as the next assertion
        ' shows.
        Screen(Of frmScreen_Hierachy)().DeleteSelectedToolStripMenuItem.PerformClick()
        Assert.DoesNotContain(a, Core.Session.Project.AllObjects)

        ' Undo must bring back the children inside their group, at their old world positions.
        Click(main.EditToolStripMenuItem, main.UndoToolStripMenuItem)
        Assert.Same(group, a.ParentObject)
        Assert.Same(group, b.ParentObject)
        AssertAt(a, 100, 0, 0)
        AssertAt(b, 300, 0, 40)
    End Sub

    <Fact>
    Public Sub UndoOfDuplicateSelectedInTheHierarchyTakesTheCopiesAwayAndKeepsTheOriginal()
        Dim a = AddCube(100, 0, 0)
        SelectOnly(a, AddCube(300, 0, 40))
        Click(main.EditToolStripMenuItem, main.GroupSelectedToolStripMenuItem)
        ' Snapshot of the two cubes and their group, in order, to compare after undo.
        Dim before = Core.Session.Project.AllObjects.ToList()
        ' Queues the OK answer for the add-objects form that Duplicate opens, so it must come
        ' before the click.
        Press(Of frmAddObjects)("btnOK")
        Screen(Of frmScreen_Hierachy)().DuplicateSelectedToolStripMenuItem.PerformClick()
        ' Three objects (two cubes and the group) become six once the group is copied with its
        ' children.
        Assert.Equal(6, Core.Session.Project.AllObjects.Count)

        Click(main.EditToolStripMenuItem, main.UndoToolStripMenuItem)
        ' Undo must remove all three copies and leave the original list in the same order.
        Assert.Equal(before, Core.Session.Project.AllObjects)
    End Sub

    <Fact>
    Public Sub ACubeAddedInAGroupAndTakenAwayByUndoIsNotCopiedWithTheGroup()
        Dim a = AddCube(100, 0, 0)
        SelectOnly(a, AddCube(300, 0, 40))
        Click(main.EditToolStripMenuItem, main.GroupSelectedToolStripMenuItem)
        Dim group = Selection.SelectedObjects.Values.Single()
        SelectOnly(a)
        ' A cube added while a child of the group is selected, then taken away by undo.
        AddCube(0, 0, 0)
        Click(main.EditToolStripMenuItem, main.UndoToolStripMenuItem)

        SelectOnly(group)
        Press(Of frmAddObjects)("btnOK")
        Screen(Of frmScreen_Hierachy)().DuplicateSelectedToolStripMenuItem.PerformClick()
        ' The group is copied with its two cubes only, 3 objects becoming 6, so the cube that was
        ' undone is not copied.
        Assert.Equal(6, Core.Session.Project.AllObjects.Count)
    End Sub

    <Fact>
    Public Sub UndoOfAnAddedCubeTakesItOutOfTheSelection()
        AddCube(100, 0, 0)
        Click(main.EditToolStripMenuItem, main.UndoToolStripMenuItem)
        ' After undo of the added cube, nothing may stay selected.
        Assert.Empty(Selection.SelectedObjects)
    End Sub

    <Fact>
    Public Sub UndoOfADeletedFixturePutsItBackOnTheSchematicPage()
        Dim schematic = Screen(Of frmScreen_SchematicView)()
        ' Types the page name ahead of the add-page prompt that the next click opens.
        TypeIn("Stage")
        DirectCast(BehindTheCheck.Find(Of ToolStrip)(schematic, "ToolStrip2").Items("btnAddPage"), ToolStripButton).PerformClick()
        Dim fixture = ScreenTests.PatchedFixture(1)
        ' Queues OK for the schematic options form before the paste that opens it.
        Press(Of frmGetSchematicViewOptions)("btnOK")
        ' Pastes the fixture's sub fixtures onto the new page at (20, 20), making its single item.
        BehindTheCheck.Invoke(schematic, "PasteSchematic_Fixtures", fixture.SubFixtures, New Point(20, 20))
        Dim page = Core.Session.Project.SchematicView.Pages.Single()
        Assert.Single(page.Items)

        SelectOnly(fixture)
        BehindTheCheck.Answer = Function(f) PressText(f, "Yes")
        Click(main.EditToolStripMenuItem, main.DeleteToolStripMenuItem)
        ' Deleting the fixture empties the page, and undo must bring the item back.
        Assert.Empty(page.Items)
        Click(main.EditToolStripMenuItem, main.UndoToolStripMenuItem)
        Assert.Single(page.Items)
    End Sub

    <Fact>
    Public Sub ADeletedFixtureLeavesItsSelectionGroupUntilUndo()
        Dim fixtures = {ScreenTests.PatchedFixture(1), ScreenTests.PatchedFixture(5)}
        SelectOnly(fixtures)
        ' Types the group name ahead of the prompt that Group Selected opens.
        TypeIn("Front wash")
        Screen(Of frmScreen_SelectionGroups)().btnGroupSelected.PerformClick()
        Dim group = Core.Session.Project.SelectionGroups.OfType(Of TSelectionGroup)().Single()
        SelectOnly(fixtures(0))
        BehindTheCheck.Answer = Function(f) PressText(f, "Yes")
        Click(main.EditToolStripMenuItem, main.DeleteToolStripMenuItem)
        ' Only the second fixture is left in the group after the delete; undo must restore both,
        ' in their original order.
        Assert.Equal({fixtures(1)}, group.Items.Select(Function(i) i.Fixture))
        Click(main.EditToolStripMenuItem, main.UndoToolStripMenuItem)
        Assert.Equal(fixtures, group.Items.Select(Function(i) i.Fixture))
    End Sub

    <Fact>
    Public Sub TheOKeyInTheHierarchyTurnsTheViewLastPointedAtToTheSelectedObject()
        Dim view = RenderView()
        ' Entering and then leaving the render panel marks this view as the one last pointed at,
        ' which the O key in the hierarchy uses.
        BehindTheCheck.Invoke(view, "RenderPanel_MouseEnter", Nothing, EventArgs.Empty)
        BehindTheCheck.Invoke(view, "RenderPanel_MouseLeave", Nothing, EventArgs.Empty)
        SelectOnly(AddCube(5000, 0, 0))
        BehindTheCheck.Invoke(BehindTheCheck.Find(Of TreeList)(Screen(Of frmScreen_Hierachy)(), "TreeList"), "OnKeyPress", New KeyPressEventArgs("o"c))
        ' The camera must move to the cube's x of 5000.
        Assert.Equal(5000.0F, view.View.Camera.Position.X)
    End Sub

    <Fact>
    Public Sub AGroupImportedFromAnotherProjectsPackageIsOnTheActiveLayer()
        Dim a = AddCube(100, 0, 0)
        SelectOnly(a, AddCube(300, 0, 40))
        Click(main.EditToolStripMenuItem, main.GroupSelectedToolStripMenuItem)
        Dim file As String = IO.Path.Combine(IO.Path.GetDirectoryName(BehindTheCheck.NewProjectFile().FullName), "Boxes.DePack")
        BehindTheCheck.Answer = Function(f) PickFile(f, file, "Save")
        ' Exports the selected group to a package file in the project's folder, answering the Save
        ' dialog with its path.
        Screen(Of frmScreen_Hierachy)().ExportToPackageToolStripMenuItem.PerformClick()
        ' Another project, whose layers are its own.
        Assert.True(Core.GUIActionControl.OpenRecentProject(BehindTheCheck.NewProjectFile()))
        BehindTheCheck.Answer = Function(f) PickFile(f, file, "Open")
        Screen(Of frmScreen_Hierachy)().ImportFromPackageToolStripMenuItem.PerformClick()
        ' The group and its two cubes make three objects, each on the new project's active layer.
        Assert.Equal(3, Core.Session.Project.AllObjects.Count)
        Assert.All(Core.Session.Project.AllObjects, Sub(o) Assert.Same(Core.Session.Project.CurrentActiveLayer, o.Layer))
    End Sub

    <Fact>
    Public Sub ASettingEditedOnADuplicateLeavesTheOriginalAsItWas()
        ' A light, a fountain, a projector and a wheel are created; the menu items leave the new
        ' object selected, which is how each one is picked up.
        Screen(Of frmScreen_Hierachy)().OmnidirectionalLightToolStripMenuItem.PerformClick()
        Dim light = Selection.SelectedObjects.Values.Single()
        Dim fountain = Core.GUIAction3D.AddSceneObject(GetType(TFountainObject), True, True)
        Screen(Of frmScreen_Hierachy)().VideoProjectorToolStripMenuItem.PerformClick()
        Dim projector = Selection.SelectedObjects.Values.Single()
        Screen(Of frmScreen_Hierachy)().ColorWheelToolStripMenuItem.PerformClick()
        Dim wheel = Selection.SelectedObjects.Values.Single()
        SelectOnly(light, fountain, projector, wheel)
        ' Queues OK for the add-objects form that Duplicate opens.
        Press(Of frmAddObjects)("btnOK")
        Screen(Of frmScreen_Hierachy)().DuplicateSelectedToolStripMenuItem.PerformClick()
        ' In each copy's settings the user opens the row's dialog and presses its Add button,
        ' ticks Invert H, or adds a slot (keeping the 1 the wheel editor offers).
        BehindTheCheck.Answer = Function(f)
                                    ' A form with a text box is accepted through its AcceptButton;
                                    ' any other form gets its action (Add, the nozzle toolbar
                                    ' button or Invert H) and is closed.
                                    If f.Controls.OfType(Of TextBox)().Any() Then f.AcceptButton.PerformClick() : Return True
                                    If TypeOf f Is frmPhotometricDialog Then DirectCast(f, frmPhotometricDialog).btnAdd.PerformClick()
                                    If TypeOf f Is dlgNozzleCharacteristics Then DirectCast(f, dlgNozzleCharacteristics).ToolStripButton1.PerformClick()
                                    If TypeOf f Is dlgGeometricCorrection Then DirectCast(f, dlgGeometricCorrection).cbInvertH.Checked = True
                                    f.Close()
                                    Return True
                                End Function
        Dim grid = AllControls(Screen(Of frmScreen_ObjectSettings)()).OfType(Of SNPropertyGrid)().First()
        ' Every object other than the four originals is a copy; the list is taken before the loop,
        ' which changes the selection.
        For Each copy In Core.Session.Project.AllObjects.Except({light, fountain, projector, wheel}).ToList()
            SelectOnly(copy)
            ' The property row opened depends on the copy's type: Photometric, Characteristic,
            ' GeoCorrection or Slots.
            Dim row = OpenRow(grid, If(TypeOf copy Is TLight, "Photometric", If(TypeOf copy Is TFountainObject, "Characteristic", If(TypeOf copy Is TVideoProjector, "GeoCorrection", "Slots"))))
            If TypeOf copy Is TWheelObject Then DirectCast(row.DroppedDown, TPGEdit_Wheel).WheelEdit.AddSlotToolStripMenuItem.PerformClick()
        Next
        ' The originals' settings are checked against their state when made, proving the edits
        ' went only to the copies.
        Assert.Single(DirectCast(light, TLight).Photometric.Entries)
        Assert.Empty(DirectCast(fountain, TFountainObject).Characteristic.Items)
        Assert.False(DirectCast(projector, TVideoProjector).GeoCorrection.InvertH)
        Assert.Empty(DirectCast(wheel, TWheelObject).Slots.Entries)
    End Sub

End Class
