Imports Depence_2
Imports V3D.Objects
Imports Xunit

Public Class SessionTests

    <Fact>
    Public Sub ASavedProjectOpensAgainWithItsObjects()
        BehindTheCheck.Start()
        Dim file = BehindTheCheck.NewProjectFile()
        Assert.True(Core.GUIActionControl.OpenRecentProject(file))
        Dim cube As TNullObject = Core.GUIAction3D.AddSceneObject(GetType(T3DCube), True, True)
        cube.Name = "Stage block"
        Assert.True(Core.GUIActionControl.SaveProject())
        ' Closing the session before reopening means the check below reads a project opened anew
        ' from the saved file, not the one just edited.
        Core.CloseSession()

        ' The file exists now; FileInfo keeps what it saw on its first look.
        file.Refresh()
        ' Without the refresh the FileInfo would still report the state it saw before the save.
        Assert.True(Core.GUIActionControl.OpenRecentProject(file))
        ' Passes if any object in the reopened project carries the name set before saving.
        Assert.Contains(Core.Session.Project.AllObjects, Function(o) o.Name = "Stage block")
        Core.CloseSession()
    End Sub

    <Fact>
    Public Sub ACamerasSettingsAreKeptWhenTheProjectIsSavedAndOpened()
        Dim main As frmMain = BehindTheCheck.Start()
        Dim file = BehindTheCheck.NewProjectFile()
        Assert.True(Core.GUIActionControl.OpenRecentProject(file))
        ' The menu's camera comes without interpolation; the user narrows its field of view in the object settings.
        Click(main.ObjectsToolStripMenuItem, main.CameraToolStripMenuItem)
        ' Single also proves the menu click added exactly one camera; Single throws on none or on
        ' several.
        Core.Session.Project.AllObjects.OfType(Of TRTSCamera)().Single().FieldOfView = 30
        SaveAndOpenAgain(file)
        Dim camera = Core.Session.Project.AllObjects.OfType(Of TRTSCamera)().Single()
        Assert.Equal(30.0F, camera.FieldOfView)
        ' The test never sets this flag, so its value after reopening can only come from how the
        ' menu created the camera.
        Assert.True(camera.NoCameraInterpolation)
        Core.CloseSession()
    End Sub

    <Fact>
    Public Sub TrackersAndVideoSourcesAreKeptWhenTheProjectIsSavedAndOpened()
        BehindTheCheck.Start()
        Dim file = BehindTheCheck.NewProjectFile()
        Assert.True(Core.GUIActionControl.OpenRecentProject(file))
        ' The tracker window's PSN tracker, renamed, and its SPNet camera, numbered by the user.
        Using window As New dlgTracker()
            ' The OK press and the typed name below are arranged ahead of the menu clicks that ask
            ' for them.
            BehindTheCheck.Press(Of dlgAddSPNetTracker)("btnOK")
            ' The form's private click handler is called by name, with no sender and empty event
            ' arguments.
            BehindTheCheck.Invoke(window, "AddPSNTrackerToolStripMenuItem_Click", Nothing, EventArgs.Empty)
            BehindTheCheck.Find(Of TextBox)(window, "edName").Text = "Dancer"
            BehindTheCheck.TypeIn("Crane")
            BehindTheCheck.Invoke(window, "ToolStripMenuItem2_Click", Nothing, EventArgs.Empty)
            ' The ID is typed as text; after reopening it is read back through CStr, so 42 must
            ' come back as "42".
            BehindTheCheck.Find(Of TextBox)(window, "spNetCameraIDText").Text = "42"
        End Using
        ' The video sources window's NDI source on the lowest quality.
        Using window As New frmVideoSources()
            BehindTheCheck.TypeIn("Stage feed")
            BehindTheCheck.Invoke(window, "AddNDISourceToolStripMenuItem_Click", Nothing, EventArgs.Empty)
            BehindTheCheck.Find(Of ComboBox)(window, "cbNDIQuality").SelectedIndex = 0
        End Using
        ' Cleared so no answer from this test carries into the save and reopen.
        BehindTheCheck.Answer = Nothing
        SaveAndOpenAgain(file)
        ' IsType checks both the exact tracker class and that the project holds just one tracker.
        Assert.Equal("Dancer", Assert.IsType(Of V3D.TPSNPositionTracker)(Core.Session.Project.Tracker.Single()).Name)
        Dim camera = Assert.IsType(Of V3D.TSPNetPositionCamera)(Core.Session.Project.Camera.Single())
        ' Comparing one two-element array checks the typed name and ID together, in order.
        Assert.Equal({"Crane", "42"}, {camera.Name, CStr(camera.ID)})
        Dim source = Assert.IsType(Of V3D.TNDISource)(Core.Session.Project.VideoSources.Single())
        Assert.Equal("Stage feed", source.Name)
        ' Lowest bandwidth is what index 0 of the quality combo box gave before saving.
        Assert.Equal(V3D.NDI.NDIlib_recv_bandwidth_e.NDIlib_recv_bandwidth_lowest, source.Bandwidth)
        ' The opened project's video source asks for the spotlight module, which the tests' licence lacks.
        Assert.StartsWith("Missing Modules:", Assert.Single(BehindTheCheck.Dialogs))
        Core.CloseSession()
    End Sub

    <Fact>
    Public Sub AProjectorsVideoSourceIsKeptWhenTheProjectIsSavedAndOpened()
        BehindTheCheck.Start()
        Dim file = BehindTheCheck.NewProjectFile()
        Assert.True(Core.GUIActionControl.OpenRecentProject(file))
        ' The projector shows the second of the project's video sources, picked in its settings.
        Core.Session.Project.VideoSources.AddRange({New V3D.TMediaPlayerSource With {.Name = "Intro"}, New V3D.TMediaPlayerSource With {.Name = "Show"}})
        Dim projector = DirectCast(Core.GUIAction3D.AddSceneObject(GetType(TVideoProjector), True, True), TVideoProjector)
        ' Index 1 is "Show", the second source added above; the wall below takes index 0, "Intro".
        projector.VideoSource = Core.Session.Project.VideoSources(1)
        ' A wall whose video wall material shows the first.
        Dim wall = DirectCast(Core.GUIAction3D.AddSceneObject(GetType(T3DCube), True, True), T3DModel)
        ' The cube is cast to T3DModel so its Material can be replaced with a video wall material.
        wall.Material = New V3D.TVideoWallMaterial With {.VideoSource = Core.Session.Project.VideoSources(0)}
        SaveAndOpenAgain(file)
        ' Assert.Same checks reference identity: after reopening, the projector must point at the
        ' very instance held at index 1 of the reopened list, so both the link and the list order
        ' are restored.
        Assert.Same(Core.Session.Project.VideoSources(1), Core.Session.Project.AllObjects.OfType(Of TVideoProjector)().Single().VideoSource)
        ' Single also shows the wall is the only model counted in All3DModels.
        Assert.Same(Core.Session.Project.VideoSources(0), DirectCast(Core.Session.Project.All3DModels.Single().Material, V3D.TVideoWallMaterial).VideoSource)
        Core.CloseSession()
    End Sub

    <Fact>
    Public Sub ALockedLayerStaysLockedWhenTheProjectIsSavedAndOpened()
        BehindTheCheck.Start()
        Dim file = BehindTheCheck.NewProjectFile()
        Assert.True(Core.GUIActionControl.OpenRecentProject(file))
        ' The user picks the layer in the layers window and ticks Locked in its settings.
        Dim layers = Screen(Of frmScreen_Layer)()
        ' The window is shown only while its first layer is picked, so the object settings screen
        ' has that layer to display.
        layers.Show()
        BehindTheCheck.Find(Of ListView)(layers, "lvLayers").Items(0).Selected = True
        layers.Hide()
        ' Controls.Find with True searches nested containers, since the grid sits below the
        ' window's top level.
        Dim grid = Screen(Of frmScreen_ObjectSettings)().Controls.Find("SnPropertyGrid1", True).Cast(Of SNPropertyGrid)().Single()
        Dim row = grid.Grid.Controls.OfType(Of PropertyGrid)().Single().SelectedObject
        ' The value goes through the property descriptor, the path the grid itself uses to write a
        ' ticked box.
        ComponentModel.TypeDescriptor.GetProperties(row)("Locked").SetValue(row, True)
        SaveAndOpenAgain(file)
        ' Single also proves the project still has exactly one layer after reopening.
        Assert.True(Core.Session.Project.AllLayers.Single().Locked)
        Core.CloseSession()
    End Sub

    <Fact>
    Public Sub AModelsMaterialIsKeptWhenTheProjectIsSavedAndOpened()
        BehindTheCheck.Start()
        Dim file = BehindTheCheck.NewProjectFile()
        Assert.True(Core.GUIActionControl.OpenRecentProject(file))
        Dim pool = Core.GUIAction3D.AddSceneObject(GetType(T3DCube), True, True)
        Dim floor = Core.GUIAction3D.AddSceneObject(GetType(T3DCube), True, True)
        ' On the object settings' material page the user makes one a water surface and tiles the other's red material.
        Dim settings = AllControls(BehindTheCheck.Screen(Of frmScreen_ObjectSettings)()).OfType(Of MeshObjectsControl)().Single()
        ' Index 1 switches the settings control to its material page, as the comment above says.
        settings.buttonGroup.SelectedIndex = 1
        BehindTheCheck.SelectOnly(pool)
        settings.WaterShaderToolStripMenuItem.PerformClick()
        BehindTheCheck.SelectOnly(floor)
        ' The grid row's descriptor writes to whatever the grid currently shows, here the floor
        ' picked just before.
        GridRow(settings.SnPropertyGrid1, "DiffuseColor").PropertyDescriptor.SetValue(Nothing, Color.Red)
        GridRow(settings.SnPropertyGrid1, "UScale").PropertyDescriptor.SetValue(Nothing, 4.0F)
        SaveAndOpenAgain(file)
        Dim models = Core.Session.Project.All3DModels
        ' Objects are matched by GUID because the reopened project holds new instances, not the
        ' ones created above.
        Assert.IsType(Of V3D.TWaterMaterial)(models.Single(Function(m) m.GUID = pool.GUID).Material)
        Dim material = Assert.IsType(Of V3D.TPBRMaterial)(models.Single(Function(m) m.GUID = floor.GUID).Material)
        ' Colors are compared by ARGB because Color equality also compares names, and the named
        ' Color.Red would not equal a color rebuilt from its numbers.
        Assert.Equal(Color.Red.ToArgb(), material.DiffuseColor.ToArgb())
        Assert.Equal(4.0F, material.UScale)
        Core.CloseSession()
    End Sub

    <Fact>
    Public Sub ACopyKeepsSharingTheMaterialOfItsOriginalWhenTheProjectIsSavedAndOpened()
        BehindTheCheck.Start()
        Dim file = BehindTheCheck.NewProjectFile()
        Assert.True(Core.GUIActionControl.OpenRecentProject(file))
        BehindTheCheck.SelectOnly(Core.GUIAction3D.AddSceneObject(GetType(T3DCube), True, True))
        ' The OK press is arranged ahead of the duplicate command below.
        BehindTheCheck.Press(Of frmAddObjects)("btnOK")
        BehindTheCheck.Screen(Of frmScreen_Hierachy)().DuplicateSelectedToolStripMenuItem.PerformClick()
        SaveAndOpenAgain(file)
        ' On the material page of the first cube the user selects all meshes with its material.
        BehindTheCheck.SelectOnly(Core.Session.Project.All3DModels(0))
        Dim settings = AllControls(BehindTheCheck.Screen(Of frmScreen_ObjectSettings)()).OfType(Of MeshObjectsControl)().Single()
        settings.buttonGroup.SelectedIndex = 1
        settings.SelectAllMeshesWithSameMaterialToolStripMenuItem.PerformClick()
        ' Two selected objects, the cube and its copy, shows both still point to one material
        ' after reopening.
        Assert.Equal(2, BehindTheCheck.Selection.SelectedObjects.Count)
        Core.CloseSession()
    End Sub

    <Fact>
    Public Sub SelectionGroupsAndTheirFoldersAreKeptWhenTheProjectIsSavedAndOpened()
        BehindTheCheck.Start()
        Dim file = BehindTheCheck.NewProjectFile()
        Assert.True(Core.GUIActionControl.OpenRecentProject(file))
        Dim window = BehindTheCheck.Screen(Of frmScreen_SelectionGroups)()
        Dim tree = window.TreeList
        ' A group of two fixtures, and a folder "Front" in a folder "Washes".
        Dim fixtures = {ScreenTests.PatchedFixture(1), ScreenTests.PatchedFixture(5)}
        BehindTheCheck.SelectOnly(fixtures)
        BehindTheCheck.TypeIn("Front wash")
        window.btnGroupSelected.PerformClick()
        BehindTheCheck.TypeIn("Washes")
        window.btnNewFolder.PerformClick()
        ' Focusing "Washes" makes the next new folder its child, which the check after reopening
        ' relies on.
        tree.FocusedNode = tree.GetNodeList().Single(Function(n) tree.GetDataRecordByNode(n).Name = "Washes")
        BehindTheCheck.TypeIn("Front")
        window.btnNewFolder.PerformClick()
        SaveAndOpenAgain(file)
        ' The tree is fetched again because the reopened session builds its own screen.
        tree = BehindTheCheck.Screen(Of frmScreen_SelectionGroups)().TreeList
        Dim front = tree.GetNodeList().Single(Function(n) tree.GetDataRecordByNode(n).Name = "Front")
        Assert.Equal("Washes", tree.GetDataRecordByNode(front.ParentNode).Name)
        Dim group = Core.Session.Project.SelectionGroups.OfType(Of V3D.TSelectionGroup)().Single()
        Assert.Equal("Front wash", group.Name)
        ' Assert.Equal on sequences also checks order, so the group must keep its fixtures in the
        ' order they were selected.
        Assert.Equal(fixtures.Select(Function(f) f.GUID), group.Items.Select(Function(i) i.Fixture.GUID))
        Core.CloseSession()
    End Sub

    <Fact>
    Public Sub ASelectionGroupMovedToTheEndKeepsItsPlaceWhenTheProjectIsSavedAndOpened()
        BehindTheCheck.Start()
        Dim file = BehindTheCheck.NewProjectFile()
        Assert.True(Core.GUIActionControl.OpenRecentProject(file))
        Dim window = BehindTheCheck.Screen(Of frmScreen_SelectionGroups)()
        window.Show()
        Dim tree = window.TreeList
        ' Both groups hold fixture 1; "Front" is created first and so starts as the first row.
        For Each name In {"Front", "Back"}
            BehindTheCheck.SelectOnly(ScreenTests.PatchedFixture(1))
            BehindTheCheck.TypeIn(name)
            window.btnGroupSelected.PerformClick()
        Next
        ' The user drags Front below the last row.
        Dim front = tree.GetNodeList().First()
        ' The tree's private drag list is filled by reflection, since no real mouse drag happens
        ' here.
        GetType(DevExpress.XtraTreeList.TreeList).GetField("_dragNodes", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(tree, New List(Of DevExpress.XtraTreeList.Nodes.TreeListNode) From {front})
        ' Two pixels in from the left and bottom edges lies below the last row; DragEventArgs
        ' carries screen coordinates, hence the conversion.
        Dim p = tree.PointToScreen(New Point(2, tree.Height - 2))
        BehindTheCheck.Invoke(tree, "OnDragDrop", New DragEventArgs(New DataObject(front), 0, p.X, p.Y, DragDropEffects.Move, DragDropEffects.Move))
        ' The window's after-drag handler is called by hand, as a real drag would raise it after
        ' the drop.
        BehindTheCheck.Invoke(window, "TreeList_AfterDragNode", tree, New DevExpress.XtraTreeList.AfterDragNodeEventArgs(front))
        window.Hide()
        SaveAndOpenAgain(file)
        tree = BehindTheCheck.Screen(Of frmScreen_SelectionGroups)().TreeList
        ' After the move, "Back" must come first and "Front" last, in the order read from the
        ' reopened tree.
        Assert.Equal({"Back", "Front"}, tree.GetNodeList().Select(Function(n) tree.GetDataRecordByNode(n).Name))
        Core.CloseSession()
    End Sub

    <Fact>
    Public Sub ASelectionGroupOfAnOpenedProjectDroppedOnASchematicPagePlacesItsFixtures()
        BehindTheCheck.Start()
        Dim file = BehindTheCheck.NewProjectFile()
        Assert.True(Core.GUIActionControl.OpenRecentProject(file))
        ' The group's two fixtures, made by the show control tests' helper.
        BehindTheCheck.SelectOnly(ShowControlTests.Fixture(101, 1), ShowControlTests.Fixture(102, 7))
        BehindTheCheck.TypeIn("Front")
        BehindTheCheck.Screen(Of frmScreen_SelectionGroups)().btnGroupSelected.PerformClick()
        SaveAndOpenAgain(file)
        ' The user adds a page and drags the group's row onto it.
        Dim schematic = BehindTheCheck.Screen(Of frmScreen_SchematicView)()
        BehindTheCheck.TypeIn("Stage")
        DirectCast(BehindTheCheck.Find(Of ToolStrip)(schematic, "ToolStrip2").Items("btnAddPage"), ToolStripButton).PerformClick()
        BehindTheCheck.Press(Of frmGetSchematicViewOptions)("btnOK")
        ' Single also proves the reopened project shows just one group row.
        Dim row = BehindTheCheck.Screen(Of frmScreen_SelectionGroups)().TreeList.GetNodeList().Single()
        ' The drop passes the tree row itself as the dragged data, at point (10, 10) on the page's
        ' drawing surface.
        BehindTheCheck.Invoke(schematic, "pDraw_DragDrop", Nothing, New DragEventArgs(New DataObject(row), 0, 10, 10, DragDropEffects.Move, DragDropEffects.Move))
        ' Two items: one for each fixture in the dropped group.
        Assert.Equal(2, Core.Session.Project.SchematicView.Pages.Single().Items.Count)
        Core.CloseSession()
    End Sub

    <Fact>
    Public Sub ASchematicPageIsKeptWithItsFixtureAndTextWhenTheProjectIsSavedAndOpened()
        BehindTheCheck.Start()
        Dim file = BehindTheCheck.NewProjectFile()
        Assert.True(Core.GUIActionControl.OpenRecentProject(file))
        ' The user adds a page, places a fixture on it and writes a text beside it with the Add Text tool.
        Dim schematic = BehindTheCheck.Screen(Of frmScreen_SchematicView)()
        BehindTheCheck.TypeIn("Stage")
        DirectCast(BehindTheCheck.Find(Of ToolStrip)(schematic, "ToolStrip2").Items("btnAddPage"), ToolStripButton).PerformClick()
        ' The OK press confirms the page options asked for after the name "Stage" is typed.
        BehindTheCheck.Press(Of frmGetSchematicViewOptions)("btnOK")
        ' The fixture's sub-fixtures are pasted at (20, 20) through the window's private method.
        BehindTheCheck.Invoke(schematic, "PasteSchematic_Fixtures", ScreenTests.PatchedFixture(1).SubFixtures, New Point(20, 20))
        DirectCast(BehindTheCheck.Find(Of ToolStrip)(schematic, "ToolStrip1").Items("btnAddText"), ToolStripButton).PerformClick()
        BehindTheCheck.TypeIn("Front truss")
        ' The click on the drawing surface places the text typed just before it.
        BehindTheCheck.Click(BehindTheCheck.Find(Of Control)(schematic, "pDraw"), New Point(100, 100))
        SaveAndOpenAgain(file)
        Dim page = Core.Session.Project.SchematicView.Pages.Single()
        Assert.Equal("Stage", page.Name)
        ' Assert.Same shows that the page's fixture object points back through its sub-fixture to
        ' the single fixture instance in the reopened project.
        Assert.Same(Core.Session.Project.AllObjects.OfType(Of TFixture)().Single(), page.Items.OfType(Of V3D.TSchematic_FixtureObject)().Single().SubFixture.ParentFixture)
        Dim text = page.Items.OfType(Of V3D.TSchematic_TextObject)().Single()
        ' The text is checked with its stored page coordinates, which differ from the clicked
        ' pixel, so any change in how a click maps to the page shows here.
        Assert.Equal({"Front truss", "-300", "-200"}, {text.Text, CStr(text.x), CStr(text.y)})
        Core.CloseSession()
    End Sub

    <Fact>
    Public Sub ConnectionsBetweenFixturesAreKeptWhenTheProjectIsSavedAndOpened()
        Dim main As frmMain = BehindTheCheck.Start()
        Dim file = BehindTheCheck.NewProjectFile()
        Assert.True(Core.GUIActionControl.OpenRecentProject(file))
        ' A spot with a power input, fed by a power distributor from the viewport's object menu.
        Dim spot = ScreenTests.PatchedFixture(1)
        ' MyFixture ties the new input back to its fixture, which the check after reopening
        ' follows.
        spot.Connectors.Add(New TPowerConnector With {.ConnectorType = ConnectorType.InputConnector, .MyFixture = spot})
        Dim view = BehindTheCheck.RenderView()
        ' The menu's Opening is raised as a right-click would before its item is clicked.
        BehindTheCheck.Invoke(view.ContextMenu_Object, "OnOpening", New ComponentModel.CancelEventArgs())
        view.PowerDistributorToolStripMenuItem.PerformClick()
        ' The distributor is found as the only fixture other than the spot.
        Dim distributor = Core.Session.Project.AllFixtures.Single(Function(f) f IsNot spot)
        BehindTheCheck.SelectOnly(distributor, spot)
        Click(main.EditToolStripMenuItem, main.AutoConnectDependenciesToolStripMenuItem)
        SaveAndOpenAgain(file)
        ' The spot is looked up by GUID since the reopened project holds a new instance.
        Dim input = Core.Session.Project.FindFixtureByGUID(spot.GUID).Connectors.Single()
        Assert.Equal(distributor.GUID, input.ConnectedTo.MyFixture.GUID)
        ' The link must be restored both ways: the distributor's side points back to this same
        ' input.
        Assert.Same(input, input.ConnectedTo.ConnectedTo)
        Core.CloseSession()
    End Sub

    <Fact>
    Public Sub AShowPlayersIPAddressTypedInItsSettingsIsKeptWhenTheProjectIsSavedAndOpened()
        Dim main As frmMain = BehindTheCheck.Start()
        Dim file = BehindTheCheck.NewProjectFile()
        Assert.True(Core.GUIActionControl.OpenRecentProject(file))
        ' The Hardware Manager, from the Windows menu, with its Properties button pressed: the settings window's rows.
        Dim deviceSettings = Function(add As Boolean)
                                 OpenMenu(main.WindowsToolStripMenuItem).OfType(Of ToolStripMenuItem)().First(Function(i) i.Text = "Hardware Manager").PerformClick()
                                 Dim manager = BehindTheCheck.Screen(Of frmScreen_HardwareManager)()
                                 If add Then manager.bAddDevice.PerformClick()
                                 manager.btnProperty.PerformClick()
                                 Return BehindTheCheck.Screen(Of frmScreen_ObjectSettings)().Controls.Find("SnPropertyGrid1", True).Cast(Of SNPropertyGrid)().Single()
                             End Function
        ' The user adds a VizKey and types its address.
        BehindTheCheck.Answer = Function(f)
                                    Dim list = TryCast(f, frmTool_GetFromList)
                                    If list Is Nothing Then Return False
                                    list.ListBox1.SelectedIndex = list.ListBox1.FindStringExact("VizKey")
                                    list.btnOK.PerformClick()
                                    Return True
                                End Function
        ' The address is written through the grid row of the newly added device's settings.
        GridRow(deviceSettings(True), "IPAddress").PropertyDescriptor.SetValue(Nothing, "10.0.0.5")
        BehindTheCheck.Answer = Nothing
        SaveAndOpenAgain(file)
        ' After reopening, the settings are opened without adding, so the value read must come
        ' from the saved device.
        Assert.Equal("10.0.0.5", GridRow(deviceSettings(False), "IPAddress").Value)
        Core.CloseSession()
    End Sub

    <Fact>
    Public Sub ATerrainsTextureLayersAreKeptWhenTheProjectIsSavedAndOpened()
        BehindTheCheck.Start()
        Dim file = BehindTheCheck.NewProjectFile()
        Assert.True(Core.GUIActionControl.OpenRecentProject(file))
        ' Create Environment and the Terrain Painter, as the RenderSDK and Terrains modules would open them; the user adds a layer.
        Core.GUIAction3D.CreateEnvironment()
        Dim painter As New TerrainTexturingTool(Core.Session.V3DEngine.Toolset.TerrainTexturePainter)
        painter.AddLayerToolStripMenuItem.PerformClick()
        SaveAndOpenAgain(file)
        ' A new painter is built on the reopened session's tool, since the old one was made before
        ' the session closed.
        painter = New TerrainTexturingTool(Core.Session.V3DEngine.Toolset.TerrainTexturePainter)
        ' "Grass" is the terrain's first layer and "Layer 2" the one added above.
        Assert.Equal({"Grass", "Layer 2"}, painter.HorzImageList1.Items.Select(Function(i) i.Name))
        ' Single also proves the reopened project has exactly one terrain.
        Assert.True(Core.Session.Project.AllTerrains.Single().Layers(0).IsGrass)
        Core.CloseSession()
    End Sub

    <Fact>
    Public Sub EachWorkspaceOpensWithItsScreens()
        Dim main As frmMain = BehindTheCheck.Start()
        Assert.True(Core.GUIActionControl.OpenRecentProject(BehindTheCheck.NewProjectFile()))
        ' Opening a project already docks the hierarchy screen.
        Assert.Contains(main.DockPanel1.Contents, Function(c) TypeOf c Is frmScreen_Hierachy)
        ' The user picks the show control workspace's tab.
        main.CurrentScreenMode = frmMain.CurrentScreen.ShowMode
        BehindTheCheck.Invoke(main, "WorkSpaceSelectorOnSelectionChanged", main.WorkSpaceSelector, main.WorkSpaceSelector.SelectedIndex)
        ' The programmer screen must be docked and visible, not just present in the panel.
        Assert.Contains(main.DockPanel1.Contents, Function(c) TypeOf c Is frmScreen_Programmer AndAlso Not c.DockHandler.IsHidden)
        ' Switching workspaces must not raise any dialog.
        Assert.Empty(BehindTheCheck.Dialogs)
        Core.CloseSession()
    End Sub

End Class
