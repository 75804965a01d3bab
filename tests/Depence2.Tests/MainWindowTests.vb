Imports System.IO
Imports Depence_2
Imports V3D
Imports V3D.Objects
Imports Xunit

' The main window's menus behind the licence check: each test clicks a menu item as the user
' would (opening its menu first, so the menu sets its items up) and answers the dialog it opens.
Public Class MainWindowTests
    Implements IDisposable

    Private ReadOnly main As frmMain

    Public Sub New()
        ' Start returns the main window. Any session left open is closed next, so each test begins
        ' with no project open.
        main = BehindTheCheck.Start()
        Core.CloseSession()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The handler and the two flags some tests change are put back after every test, passed or
        ' failed.
        BehindTheCheck.Answer = Nothing
        Globals.TGlobal.IsFixtureBuilder = False
        Globals.GlobalSettings.setting_Globals.Flag_SavedOnPreSaveFolder = False
        Core.CloseSession()
    End Sub

    <Fact>
    Public Sub FileNewOpensAProjectWhoseFirstSaveAsksForItsFolder()
        ' Only the folder of a new project file is used here, as the location typed into the
        ' new-project window.
        Dim location As String = Path.GetDirectoryName(BehindTheCheck.NewProjectFile().FullName)
        Click(main.FileToolStripMenuItem, main.NewProjectToolStripMenuItem)
        Assert.NotNull(Core.Session.Project)
        ' The Edit menu is available only while a project is open.
        Assert.True(main.EditToolStripMenuItem.Available)

        ' Saving this project opens frmNewProject, which asks for its folder. The handler fills in
        ' the location and the name Arena, then presses OK.
        BehindTheCheck.Answer = Function(f)
                                    If Not TypeOf f Is frmNewProject Then Return False
                                    BehindTheCheck.Find(Of TextBox)(f, "txtLocation").Text = location
                                    BehindTheCheck.Find(Of TextBox)(f, "txtName").Text = "Arena"
                                    BehindTheCheck.Find(Of Button)(f, "btnOK").PerformClick()
                                    Return True
                                End Function
        Click(main.FileToolStripMenuItem, main.SaveToolStripMenuItem)
        ' The save creates a folder named after the project and puts Arena.depence inside it.
        Assert.True(File.Exists(Path.Combine(location, "Arena", "Arena.depence")))
        Assert.Equal("Arena", main.lblCurrentprojectName.Text)
    End Sub

    <Fact>
    Public Sub FileOpenOpensTheSavedProjectTheUserPicks()
        ' SavedProjectWith closes its session, so File > Open starts with no project open.
        Dim file = SavedProjectWith("Stage block")
        BehindTheCheck.Answer = Function(f) PickFile(f, file.FullName, "Open")
        Click(main.FileToolStripMenuItem, main.OpenProjectToolStripMenuItem)

        Assert.Contains(Core.Session.Project.AllObjects, Function(o) o.Name = "Stage block")
        Assert.True(main.SaveToolStripMenuItem.Enabled)
    End Sub

    <Fact>
    Public Sub FileOpenOnADamagedFileSaysSoAndFileNewWorksAfterIt()
        Dim broken As String = Path.Combine(Path.GetDirectoryName(BehindTheCheck.NewProjectFile().FullName), "Broken.depence")
        File.WriteAllText(broken, "not a project")
        Dim messages As New List(Of String)
        ' The handler records the text of every message box it is handed, before it answers
        ' anything.
        BehindTheCheck.Answer = Function(f)
                                    ' Mono's message box keeps its text in this field.
                                    Dim text = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                    If text IsNot Nothing Then messages.Add(f.Text & ": " & CStr(text.GetValue(f)))
                                    ' One handler answers both windows: the file dialog gets the
                                    ' broken file, and the error box gets its OK.
                                    Return PickFile(f, broken, "Open") OrElse PressText(f, "OK")
                                End Function
        Click(main.FileToolStripMenuItem, main.OpenProjectToolStripMenuItem)
        Assert.Equal({"Error: Cannot read project file. This file seems to be damaged."}, messages)
        ' After the failed open there is no session at all, which is why File > New is then tried.
        Assert.Null(Core.Session)

        Click(main.FileToolStripMenuItem, main.NewProjectToolStripMenuItem)
        Assert.NotNull(Core.Session.Project)
        Assert.Empty(BehindTheCheck.Dialogs)
    End Sub

    <Fact>
    Public Sub FileSaveWritesTheProjectWithItsObjects()
        Dim file = OpenNewProject()
        Click(main.ObjectsToolStripMenuItem, main.CubeToolStripMenuItem)
        ' The new cube is the one selected object. Renaming it gives the reopened project
        ' something to look for.
        Core.Session.Project.SelectionManager.SelectedObjects.Values(0).Name = "Stage block"
        Click(main.FileToolStripMenuItem, main.SaveToolStripMenuItem)
        ' The session is closed before reopening, so the check reads the saved file rather than
        ' the live project.
        Core.CloseSession()

        ' FileInfo keeps what it saw when it was made, and Refresh reloads that after the save.
        file.Refresh()
        Assert.True(Core.GUIActionControl.OpenRecentProject(file))
        Assert.Contains(Core.Session.Project.AllObjects, Function(o) o.Name = "Stage block")
    End Sub

    <Fact>
    Public Sub FileSaveAsIntoAFolderOfTheProjectsFolderSavesTheProjectThere()
        Dim file = OpenNewProject()
        AddCube().Name = "Stage block"
        Click(main.FileToolStripMenuItem, main.SaveToolStripMenuItem)
        ' The user makes a folder Backup beside the project file and saves the copy in it.
        Dim copy As New FileInfo(Path.Combine(Directory.CreateDirectory(Path.Combine(file.DirectoryName, "Backup")).FullName, "Copy.depence"))
        BehindTheCheck.Answer = Function(f) PickFile(f, copy.FullName, "Save")
        Click(main.FileToolStripMenuItem, main.SaveAsToolStripMenuItem)
        Core.CloseSession()

        copy.Refresh()
        Assert.True(Core.GUIActionControl.OpenRecentProject(copy))
        Assert.Contains(Core.Session.Project.AllObjects, Function(o) o.Name = "Stage block")
    End Sub

    <Fact>
    Public Sub FileCloseProjectAsksAndLeavesTheStartPage()
        Dim file = OpenNewProject()
        ' Press sets up the answer before the click that opens the exit dialog.
        Press(Of dlgExitDepence)("btnYes")
        Click(main.FileToolStripMenuItem, main.CloseProjectToolStripMenuItem)

        Assert.Null(Core.Session.Project)
        Assert.False(main.SaveToolStripMenuItem.Enabled)
        Assert.False(main.EditToolStripMenuItem.Available)
        file.Refresh()
        Assert.True(file.Exists, "Yes saves the project before it closes.")
        Assert.Empty(BehindTheCheck.Dialogs)
    End Sub

    <Fact>
    Public Sub TheStartPageListsTheProjectsOpenedLastAndOpensThePickedOne()
        Dim first = SavedProjectWith("Stage block")
        Dim second = SavedProjectWith("Truss")
        For Each file In {first, second}
            ' PickFile answers the file dialog. For any other window the handler tries a Yes
            ' button instead.
            BehindTheCheck.Answer = Function(f) PickFile(f, file.FullName, "Open") OrElse PressText(f, "Yes")
            Click(main.FileToolStripMenuItem, main.OpenProjectToolStripMenuItem)
        Next
        ' Here the exit dialog gets btnNo, unlike the btnYes the close test presses.
        Press(Of dlgExitDepence)("btnNo")
        Click(main.FileToolStripMenuItem, main.CloseProjectToolStripMenuItem)

        ' Pages from earlier closes may linger disposed among the dock contents, so the one that
        ' is not disposed is taken.
        Dim page = main.DockPanel1.Contents.OfType(Of frmProjectBrowser)().Single(Function(b) Not b.IsDisposed)
        Dim list = BehindTheCheck.Find(Of ListBox)(page, "lstRecentProjects")
        ' The newest project comes first: second was opened last, so it heads the list, with first
        ' below it.
        Assert.Equal({second.FullName, first.FullName}, list.Items.Cast(Of Object)().Take(2).Select(Function(i) list.GetItemText(i)))
        ' Index 1 is the project named first. The double-click handler is then invoked by name,
        ' with the list as its sender.
        list.SelectedIndex = 1
        BehindTheCheck.Invoke(page, "lstRecentProjects_DoubleClick", list, EventArgs.Empty)
        Assert.Contains(Core.Session.Project.AllObjects, Function(o) o.Name = "Stage block")
        Assert.Empty(BehindTheCheck.Dialogs)
    End Sub

    <Fact>
    Public Sub EditUndoTakesTheAddedCubeAwayAndRedoBringsItBack()
        OpenNewProject()
        Click(main.ObjectsToolStripMenuItem, main.CubeToolStripMenuItem)
        ' OfType counts only cubes, so the check ignores any other objects the project may hold.
        Assert.Equal(1, Core.Session.Project.AllObjects.OfType(Of T3DCube).Count)

        Click(main.EditToolStripMenuItem, main.UndoToolStripMenuItem)
        Assert.Equal(0, Core.Session.Project.AllObjects.OfType(Of T3DCube).Count)
        Click(main.EditToolStripMenuItem, main.RedoToolStripMenuItem)
        Assert.Equal(1, Core.Session.Project.AllObjects.OfType(Of T3DCube).Count)
    End Sub

    <Fact>
    Public Sub ObjectsMenuAddsACubeACameraAndATrackedCamera()
        OpenNewProject()
        Click(main.ObjectsToolStripMenuItem, main.CubeToolStripMenuItem)
        Click(main.ObjectsToolStripMenuItem, main.CameraToolStripMenuItem)
        Click(main.ObjectsToolStripMenuItem, main.PositionCameraToolStripMenuItem)

        Dim objects = Core.Session.Project.AllObjects
        Assert.Single(objects.OfType(Of T3DCube))
        Dim tracked = Assert.Single(objects.OfType(Of TPositionCamera))
        Assert.True(tracked.NoCameraInterpolation)
        ' This is an exact type test, so only a plain TRTSCamera counts, not a type derived from
        ' it.
        Assert.Contains(objects, Function(o) o.GetType() Is GetType(TRTSCamera) AndAlso DirectCast(o, TRTSCamera).NoCameraInterpolation)
        ' The last one added is the one selected.
        Assert.Same(tracked, Core.Session.Project.SelectionManager.SelectedObjects.Values.Single())
    End Sub

    <Fact>
    Public Sub EditGroupPutsTheSelectedObjectsUnderOneGroupAndUngroupFreesThem()
        OpenNewProject()
        Dim cubes = {AddCube(), AddCube()}
        ' The selection is cleared first so that it then holds exactly the two cubes, in that
        ' order.
        Core.Session.Project.SelectionManager.Selection_Clear(Me, False)
        Core.Session.Project.SelectionManager.Selection_Add(Me, cubes.Cast(Of TNullObject).ToList(), True)
        Click(main.EditToolStripMenuItem, main.GroupSelectedToolStripMenuItem)

        Dim group = Core.Session.Project.SelectionManager.SelectedObjects.Values.Single()
        Assert.Equal("New Group", group.Name)
        ' Each cube's ParentObjectGUID must equal the new group's GUID.
        Assert.All(cubes, Sub(c) Assert.Equal(group.GUID, c.ParentObjectGUID))

        Click(main.EditToolStripMenuItem, main.UngroupSelectedToolStripMenuItem)
        ' Ungrouping removes the group object itself. The cubes stay in the project, each with no
        ' parent.
        Assert.DoesNotContain(group, Core.Session.Project.AllObjects)
        Assert.All(cubes, Sub(c) Assert.Contains(c, Core.Session.Project.AllObjects))
        Assert.All(cubes, Sub(c) Assert.Null(c.ParentObject))
    End Sub

    <Fact>
    Public Sub EditDeleteRemovesTheSelectedCubeWhenTheUserSaysYes()
        OpenNewProject()
        Dim cube = AddCube()
        ' Yes answers the question Delete asks before it removes anything.
        BehindTheCheck.Answer = Function(f) PressText(f, "Yes")
        Click(main.EditToolStripMenuItem, main.DeleteToolStripMenuItem)
        Assert.DoesNotContain(cube, Core.Session.Project.AllObjects)
    End Sub

    <Fact>
    Public Sub EditDuplicateAddsTheCopiesTheUserAsksForEachMovedFurther()
        OpenNewProject()
        AddCube()
        BehindTheCheck.Answer = Function(f)
                                    If Not TypeOf f Is frmAddObjects Then Return False
                                    ' The user asks for 2 copies with a step of 100 in
                                    ' InputLabel_0.
                                    BehindTheCheck.Find(Of NumericUpDown)(f, "numObjects").Value = 2
                                    BehindTheCheck.Find(Of DControls.InputLabel)(f, "InputLabel_0").Value = 100
                                    BehindTheCheck.Find(Of Button)(f, "btnOK").PerformClick()
                                    Return True
                                End Function
        Click(main.EditToolStripMenuItem, main.DuplicateToolStripMenuItem)
        ' The original at 0 plus two copies, at 100 × 1 and 100 × 2.
        Assert.Equal({0.0F, 100.0F, 200.0F}, Core.Session.Project.AllObjects.OfType(Of T3DCube).Select(Function(c) c.Position.X).OrderBy(Function(x) x).ToArray())
    End Sub

    <Fact>
    Public Sub EditAutoPatchPatchesTheSelectedFixturesOneAfterTheOther()
        OpenNewProject()
        Dim spots = {NewSpot(), NewSpot()}
        Core.Session.Project.SelectionManager.Selection_Add(Me, spots.ToList(), True)
        Click(main.EditToolStripMenuItem, main.AutoPatchToolStripMenuItem)

        ' Each spot has 16 channels, so 101 starts at 1.1 and 102 at 1 + 16 = 17.
        Assert.Equal({"101 1.1", "102 1.17"}, spots.Select(Function(f) f.FixtureID & " " & f.DMXStartAddressText).ToArray())
    End Sub

    <Fact>
    Public Sub ToolsRotatePicksTheRotateTool()
        OpenNewProject()
        Click(main.ToolsToolStripMenuItem, main.RotateToolStripMenuItem)
        Assert.Equal(TToolType.Rotate, Core.Session.V3DEngine.Toolset.CurrentToolType)
        Click(main.ToolsToolStripMenuItem, main.ScaleToolStripMenuItem)
        Assert.Equal(TToolType.Scale, Core.Session.V3DEngine.Toolset.CurrentToolType)
    End Sub

    <Fact>
    Public Sub CtrlWAfterCtrlEPutsTheToolsInWorldSpace()
        OpenNewProject()
        ' Each Shortcut call also asserts that the key was handled, so a shortcut that is ignored
        ' fails here rather than at the end.
        Shortcut(Keys.Control Or Keys.R)
        Shortcut(Keys.Control Or Keys.E)
        Shortcut(Keys.Control Or Keys.W)
        Assert.True(Core.Session.V3DEngine.Toolset.WorldSpace)
        Assert.False(main.MIDIMonitorToolStripMenuItem.Checked, "Only the picked tool is ticked.")
    End Sub

    <Fact>
    Public Sub ToolsArrangeShowsTheArrangeToolForTheSelectedObjects()
        OpenNewProject()
        Dim cubes = {AddCube(), AddCube()}
        Core.Session.Project.SelectionManager.Selection_Add(Me, cubes.ToList(), True)
        Dim shown As Object = Nothing
        ' TEvent.ShowToolSetting is a shared event. The handler keeps the last control it was
        ' given.
        Dim handler As New TEvent.ShowToolSettingEventHandler(Sub(sender, control) shown = control)
        AddHandler TEvent.ShowToolSetting, handler
        Try
            Click(main.ToolsToolStripMenuItem, main.ArrangeObjectsToolStripMenuItem)
        Finally
            ' The handler is removed in Finally, so a failing click cannot leave it attached to
            ' the shared event for later tests.
            RemoveHandler TEvent.ShowToolSetting, handler
        End Try
        Assert.IsType(Of ArrangeTool)(shown)
    End Sub

    <Fact>
    Public Sub SelectionOddKeepsTheFirstAndThirdObjectAndClearEmptiesTheSelection()
        OpenNewProject()
        Dim cubes = {AddCube(), AddCube(), AddCube()}
        Core.Session.Project.SelectionManager.Selection_Clear(Me, False)
        Core.Session.Project.SelectionManager.Selection_Add(Me, cubes.Cast(Of TNullObject).ToList(), True)
        Click(main.SelectionToolStripMenuItem, main.OddToolStripMenuItem)
        ' Odd keeps the first and third of the three, indices 0 and 2.
        Assert.Equal({cubes(0), cubes(2)}, Core.Session.Project.SelectionManager.SelectedObjects.Values.ToArray())

        Click(main.SelectionToolStripMenuItem, main.ClearSelectionToolStripMenuItem)
        Assert.Empty(Core.Session.Project.SelectionManager.SelectedObjects.Values)
    End Sub

    <Fact>
    Public Sub SelectionInverseOrderTurnsTheSelectionOrderRound()
        OpenNewProject()
        Dim cubes = {AddCube(), AddCube(), AddCube()}
        Core.Session.Project.SelectionManager.Selection_Clear(Me, False)
        Core.Session.Project.SelectionManager.Selection_Add(Me, cubes.Cast(Of TNullObject).ToList(), True)
        Click(main.SelectionToolStripMenuItem, main.InverseOrderToolStripMenuItem)
        ' Both the selection's values and its sorted form must come out in reverse order.
        Assert.Equal(cubes.Reverse(), Core.Session.Project.SelectionManager.SelectedObjects.Values)
        Assert.Equal(cubes.Reverse(), Core.Session.Project.SelectionManager.SelectedObjectsSorted)
    End Sub

    <Fact>
    Public Sub ObjectsReflectionProbeNeedsTheRenderModuleTheLicenceDoesNotGive()
        OpenNewProject()
        Dim asked As Boolean = False
        BehindTheCheck.Answer = Function(f)
                                    If Not TypeOf f Is dlgMissingModule Then Return False
                                    asked = True
                                    ' Cancel closes the missing-module dialog without adding
                                    ' anything, so no probe may appear.
                                    f.DialogResult = DialogResult.Cancel
                                    Return True
                                End Function
        Click(main.ObjectsToolStripMenuItem, main.ReflectionProbeToolStripMenuItem)
        Assert.True(asked)
        Assert.Empty(Core.Session.Project.AllObjects.OfType(Of TReflectionProbe))
    End Sub

    <Fact>
    Public Sub PatchingMultiPatchManagerListsTheProjectsFixtures()
        OpenNewProject()
        Dim spot = NewSpot()
        ' The spot is patched through the manager directly, and its current multi-patch is updated
        ' before the menu opens the window.
        Core.Session.Project.FixturePatchManager.AutoPatch({spot}.ToList(), 0, 1, 0, 101, True)
        Core.Session.Project.FixturePatchManager.UpdateCurrentMultiPatch()
        Dim rows As String() = Nothing
        BehindTheCheck.Answer = Function(f)
                                    If Not TypeOf f Is frmManagedMultiPatch Then Return False
                                    ' Each row becomes its subitem texts joined by spaces, so the
                                    ' spot's row must read "Spot 1 1 Yes".
                                    rows = BehindTheCheck.Find(Of ListView)(f, "ListView1").Items.Cast(Of ListViewItem)().Select(Function(i) String.Join(" ", i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text))).ToArray()
                                    BehindTheCheck.Find(Of Button)(f, "btnClose").PerformClick()
                                    f.DialogResult = DialogResult.Cancel
                                    Return True
                                End Function
        Click(main.PatchingToolStripMenuItem, main.ManagedMultipatchToolStripMenuItem)

        Assert.Equal({spot.Name & " 1 1 Yes"}, rows)
    End Sub

    <Fact>
    Public Sub RenderingSettingsShowsTheEnginesRenderSettings()
        OpenNewProject()
        Dim shown As Object() = Nothing
        Dim handler As New TEvent.DisplayExternalObjectInSettingsEventHandler(Sub(sender, objects, focus) shown = objects)
        AddHandler TEvent.DisplayExternalObjectInSettings, handler
        Try
            Click(main.RenderingToolStripMenuItem, main.RenderSettingsToolStripMenuItem)
            ' The first menu shows exactly one object: the engine's current render settings.
            Assert.Same(Core.Session.V3DEngine.CurrentRenderSettings, Assert.Single(shown))
            ' The VR view's render path, also before VR is started, from the debug menu that Ctrl+Shift+Alt+F12 shows.
            Dim keys As New KeyEventArgs(Windows.Forms.Keys.F12 Or Windows.Forms.Keys.Shift Or Windows.Forms.Keys.Control Or Windows.Forms.Keys.Alt)
            ' The key-up handler is invoked by name with Ctrl+Shift+Alt+F12, which brings up the
            ' Debug menu item clicked next.
            BehindTheCheck.Invoke(main, "frmMain_KeyUp", main, keys)
            Click(main.DebugToolStripMenuItem, main.VRPathSettingsToolStripMenuItem)
            BehindTheCheck.Invoke(main, "frmMain_KeyUp", main, keys)
        Finally
            RemoveHandler TEvent.DisplayExternalObjectInSettings, handler
        End Try
        ' This is checked after Finally, once the handler is gone. The last object shown must be
        ' the VR view's render path.
        Assert.Same(Core.Session.V3DEngine.VREngine.View.RenderPath, Assert.Single(shown))
    End Sub

    <Fact>
    Public Sub RenderingRenderImageNeedsAModuleTheLicenceDoesNotGive()
        OpenNewProject()
        Dim asked As Boolean = False
        BehindTheCheck.Answer = Function(f)
                                    If Not TypeOf f Is dlgMissingModule Then Return False
                                    asked = True
                                    f.DialogResult = DialogResult.Cancel
                                    Return True
                                End Function
        Click(main.RenderingToolStripMenuItem, main.RenderImageToolStripMenuItem)
        Assert.True(asked)
        Assert.Empty(Application.OpenForms.OfType(Of dlgScreenshot))
    End Sub

    <Fact>
    Public Sub SettingsApplicationSettingsStoresWhatTheUserChanged()
        ' The current value is kept so the test can flip it and then put it back.
        Dim before = Globals.GlobalSettings.setting_Globals.CreateProjectFolderOnFirstSave
        BehindTheCheck.Answer = Function(f)
                                    If Not TypeOf f Is frmApplicationSettings Then Return False
                                    Globals.GlobalSettings.setting_Globals.CreateProjectFolderOnFirstSave = Not before
                                    BehindTheCheck.Find(Of Button)(f, "btnOK").PerformClick()
                                    Return True
                                End Function
        Try
            Click(main.SettingsToolStripMenuItem, main.ApplicationSettingsToolStripMenuItem)
            ' Load re-reads the stored settings, so the check shows that OK wrote them and not
            ' just that the live value changed.
            Globals.GlobalSettings.Load()
            Assert.Equal(Not before, Globals.GlobalSettings.setting_Globals.CreateProjectFolderOnFirstSave)
        Finally
            ' The original value is restored and saved, so later runs start from the setting the
            ' test found.
            Globals.GlobalSettings.setting_Globals.CreateProjectFolderOnFirstSave = before
            Globals.GlobalSettings.Save()
        End Try
    End Sub

    <Fact>
    Public Sub SettingsNetworkSettingsShowsTheAdapterEachProtocolSendsOn()
        Dim shown As New List(Of String)
        BehindTheCheck.Answer = Function(f)
                                    Dim window = TryCast(f, frmNetworkSettings)
                                    If window Is Nothing Then Return False
                                    ' Cell 1 of each row is collected, then the first entry the
                                    ' adapter column offers.
                                    shown.AddRange(window.DGV.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(1).Value)))
                                    shown.Add(CStr(window.colAdapter.Items(0)))
                                    window.Button2.PerformClick()
                                    Return True
                                End Function
        Click(main.SettingsToolStripMenuItem, main.NetworkSettingsToolStripMenuItem)
        ' Art-Net and sACN, none changed by the user: each shows the first adapter the window lists, not Undefined.
        Assert.Equal(3, shown.Count)
        ' Every collected value must equal the last one, the first adapter in the list.
        Assert.All(shown, Sub(s) Assert.Equal(shown.Last(), s))
    End Sub

    <Fact>
    Public Sub WindowsMenuShowsAHiddenScreen()
        OpenNewProject()
        Dim hierarchy = main.DockPanel1.Contents.OfType(Of frmScreen_Hierachy)().First()
        hierarchy.DockHandler.Hide()
        Assert.True(hierarchy.DockHandler.IsHidden)

        ' OpenMenu opens the Windows menu so it builds its items. The item wanted is the one whose
        ' Tag is the hidden screen.
        Dim item = OpenMenu(main.WindowsToolStripMenuItem).OfType(Of ToolStripMenuItem)().First(Function(i) i.Tag Is hierarchy)
        item.PerformClick()
        Assert.False(hierarchy.DockHandler.IsHidden)
    End Sub

    <Fact>
    Public Sub WindowsWorkspaceSaveKeepsTheLayoutAndResetBringsTheDefaultBack()
        OpenNewProject()
        ' The layout file in the user workspace folder that Save Workspace writes.
        Dim saved As New FileInfo(Path.Combine(Globals.Folders.Path_UserWorkspace.FullName, "ConstructionMode.dws"))
        Try
            main.DockPanel1.Contents.OfType(Of frmScreen_Hierachy)().First().DockHandler.Hide()
            Click(main.WindowsToolStripMenuItem, main.SaveWorkspaceToolStripMenuItem)
            saved.Refresh()
            Assert.True(saved.Exists)

            Click(main.WindowsToolStripMenuItem, main.ResetToDefaultToolStripMenuItem)
            Assert.Contains(main.DockPanel1.Contents, Function(c) TypeOf c Is frmScreen_Hierachy AndAlso Not c.DockHandler.IsHidden)
        Finally
            ' The file is deleted in Finally, so later tests open with the default layout.
            saved.Delete()
        End Try
    End Sub

    <Fact>
    Public Sub WindowsSaveWorkspaceKeepsTheShow3DPreviewsViewForTheNextProject()
        OpenNewProject()
        Dim preview = Core.Session.ScreenManager.LoockUpScreenList.OfType(Of frmScreen_ShowPreview3D)().Single()
        ' The preview is shown through its own Windows menu item before its view is changed.
        OpenMenu(main.WindowsToolStripMenuItem).OfType(Of ToolStripMenuItem)().First(Function(i) i.Tag Is preview).PerformClick()
        Dim view = BehindTheCheck.Find(Of TRenderViewControl)(preview, "View")
        view.TopToolStripMenuItem.PerformClick()
        view.PhotorealisticToolStripMenuItem.PerformClick()
        Dim saved As New FileInfo(Path.Combine(Globals.Folders.Path_UserWorkspace.FullName, "ConstructionMode.dws"))
        Try
            Click(main.WindowsToolStripMenuItem, main.SaveWorkspaceToolStripMenuItem)
            ' The session is closed and a new project opened, so the view has to come from the
            ' saved workspace.
            Core.CloseSession()
            OpenNewProject()
            view = BehindTheCheck.Find(Of TRenderViewControl)(Core.Session.ScreenManager.LoockUpScreenList.OfType(Of frmScreen_ShowPreview3D)().Single(), "View")
            Assert.Equal(Defines.TViewMode.Top, view.View.ViewMode)
            Assert.Equal(Defines.RenderMode.Photorealistic, view.View.RenderMode)
        Finally
            saved.Delete()
        End Try
    End Sub

    <Fact>
    Public Sub WindowsFullscreenOKOpensTheViewAtTheChosenSizeAndAbortOpensNone()
        OpenNewProject()
        Dim button As String = "OK"
        BehindTheCheck.Answer = Function(f)
                                    If Not TypeOf f Is dlgSelectDisplay Then Return False
                                    ' Every answer picks the second resolution. The button pressed
                                    ' afterwards is whatever the variable button holds at that
                                    ' moment.
                                    BehindTheCheck.Find(Of ComboBox)(f, "cbResolution").SelectedIndex = 1
                                    Return PressText(f, button)
                                End Function
        Click(main.WindowsToolStripMenuItem, main.FullscreenToolStripMenuItem)
        ' The second resolution entry must give a scaling factor of 0.75.
        Assert.Equal(0.75F, Core.Session.ScreenManager.FullScreenWindow.ScalingFactor)

        ' The item closes the open view; the next click asks again.
        Click(main.WindowsToolStripMenuItem, main.FullscreenToolStripMenuItem)
        button = "Abort"
        Click(main.WindowsToolStripMenuItem, main.FullscreenToolStripMenuItem)
        Assert.Null(Core.Session.ScreenManager.FullScreenWindow)
        Assert.Empty(BehindTheCheck.Dialogs)
    End Sub

    <Fact>
    Public Sub HelpAboutShowsTheVersion()
        Dim version As String = Nothing
        BehindTheCheck.Answer = Function(f)
                                    If Not TypeOf f Is dlgAbout Then Return False
                                    ' The version text is read from the About dialog before it is
                                    ' closed with OK.
                                    version = BehindTheCheck.Find(Of Label)(f, "lbVersion").Text
                                    f.DialogResult = DialogResult.OK
                                    Return True
                                End Function
        Click(main.HelpToolStripMenuItem, main.AboutToolStripMenuItem)
        Assert.StartsWith("Version: ", version)
    End Sub

    <Fact>
    Public Sub AssetFileNewFixtureStartsTheFixtureBuilderWithAnEmptyFixture()
        ' This flag makes the asset menu work. Dispose sets it back to False after every test.
        Globals.TGlobal.IsFixtureBuilder = True
        Click(main.FileAssetToolStripMenuItem, main.FixtureAssetToolStripMenuItem)

        Assert.Equal(frmMain.CurrentScreen.BuilderMode, main.CurrentScreenMode)
        ' The builder's work project holds exactly one fixture, and that fixture is the current
        ' one.
        Assert.Same(Core.Session.CurrentFixture, Assert.Single(Core.Session.Project.AllFixtures))
        Assert.Equal(PackageType.pFixture, Core.Session.CurrentAssetPackageInfo.PackageType)

        ' Again with a Content folder beside the builder's work project, as in a project folder of
        ' the old layout: the builder asks nothing about converting it.
        BehindTheCheck.Dialogs.Clear()
        ' The folder is made in the temp V3D folder and deleted again in Finally, even when the
        ' click fails.
        Dim content = Globals.Folders.Path_Temp_V3D.CreateSubdirectory("Content")
        Try
            Click(main.FileAssetToolStripMenuItem, main.FixtureAssetToolStripMenuItem)
        Finally
            content.Delete()
        End Try
        Assert.Empty(BehindTheCheck.Dialogs)
        Assert.Same(Core.Session.CurrentFixture, Assert.Single(Core.Session.Project.AllFixtures))
    End Sub

    <Fact>
    Public Sub AssetFileNewModelStartsTheModelBuilder()
        Globals.TGlobal.IsFixtureBuilder = True
        Click(main.FileAssetToolStripMenuItem, main.ModelAssetToolStripMenuItem)

        Assert.Equal(frmMain.CurrentScreen.ModelMode, main.CurrentScreenMode)
        Assert.Equal(PackageType.Model, Core.Session.CurrentAssetPackageInfo.PackageType)
    End Sub

    <Fact>
    Public Sub AssetFileNewMaterialStartsTheMaterialBuilderWithAGreyMaterial()
        Globals.TGlobal.IsFixtureBuilder = True
        Click(main.FileAssetToolStripMenuItem, main.MaterialAssetToolStripMenuItem)

        Assert.Equal(frmMain.CurrentScreen.MaterialMode, main.CurrentScreenMode)
        Assert.Equal(PackageType.pMaterial, Core.Session.CurrentAssetPackageInfo.PackageType)
        ' The colours are compared by ARGB value: grey at 160 in each of red, green and blue.
        Assert.Equal(Color.FromArgb(160, 160, 160).ToArgb(), DirectCast(main.CurrentMaterial, TPBRMaterial).DiffuseColor.ToArgb())
    End Sub

    <Fact>
    Public Sub AssetFileSaveAsWritesTheFixtureAndOpenLoadsItBack()
        Globals.TGlobal.IsFixtureBuilder = True
        Click(main.FileAssetToolStripMenuItem, main.FixtureAssetToolStripMenuItem)
        ' The new name lets the reopened asset be told apart from a fresh empty fixture.
        Core.Session.CurrentFixture.Name = "Spot X"
        Dim target As String = Path.Combine(Path.GetDirectoryName(BehindTheCheck.NewProjectFile().FullName), "Spot.dfix")
        BehindTheCheck.Answer = Function(f) PickFile(f, target, "Save")
        Click(main.FileAssetToolStripMenuItem, main.SaveAsAssetToolStripMenuItem)
        Assert.True(File.Exists(target))

        Click(main.FileAssetToolStripMenuItem, main.CloseAssetToolStripMenuItem)
        ' Closing the asset leaves no session, so the open that follows starts from nothing.
        Assert.Null(Core.Session)
        BehindTheCheck.Answer = Function(f) PickFile(f, target, "Open")
        Click(main.FileAssetToolStripMenuItem, main.OpenAssetToolStripMenuItem)
        Assert.Equal(frmMain.CurrentScreen.BuilderMode, main.CurrentScreenMode)
        Assert.Contains(Core.Session.Project.AllFixtures, Function(f) f.Name = "Spot X")
    End Sub

    ' ---- Helpers ----

    ''' <summary>A key pressed in the main window, as its message loop hands it to the menus' shortcuts.</summary>
    Private Sub Shortcut(ByVal keys As Keys)
        ' &H100 is the Windows WM_KEYDOWN message. It goes with the keys to ProcessCmdKey, invoked
        ' by name, and a True result means a shortcut took the key.
        Assert.True(CBool(BehindTheCheck.Invoke(main, "ProcessCmdKey", Message.Create(main.Handle, &H100, IntPtr.Zero, IntPtr.Zero), keys)))
    End Sub

    ''' <summary>A project of its own file, not one in the pre-save folder (as File > Open sets).</summary>
    Private Shared Function OpenNewProject() As FileInfo
        Dim file = BehindTheCheck.NewProjectFile()
        ' The flag is cleared before the open, so the project is treated as one with its own file.
        Globals.GlobalSettings.setting_Globals.Flag_SavedOnPreSaveFolder = False
        Assert.True(Core.GUIActionControl.OpenRecentProject(file))
        BehindTheCheck.Dialogs.Clear()
        Return file
    End Function

    Private Function SavedProjectWith(ByVal name As String) As FileInfo
        Dim file = OpenNewProject()
        AddCube().Name = name
        ' The project is saved through GUIActionControl rather than the menu, then closed, and its
        ' FileInfo refreshed so it reflects the written file.
        Assert.True(Core.GUIActionControl.SaveProject())
        Core.CloseSession()
        file.Refresh()
        Return file
    End Function

    Private Shared Function AddCube() As TNullObject
        Return Core.GUIAction3D.AddSceneObject(GetType(T3DCube), True, True)
    End Function

    ''' <summary>An unpatched spot of one 16 channel mode in the project.</summary>
    Private Shared Function NewSpot() As TFixture
        Dim spot As New TFixture With {.Name = "Spot"}
        ' Unlike MatchTo's spot, this one is initialised with the session's engine and added to
        ' the project.
        spot.Init(Core.Session.V3DEngine)
        Dim mode As New TFeatureMode(spot) With {.Name = "Mode 1"}
        For slot As Integer = 1 To 16
            mode.DataSources.Add(New TSource_DMX With {.Name = "Channel " & slot, .Slot1 = slot})
        Next
        spot.Modes.Add(mode)
        ' PatchedMode is set so that auto-patching and the multi-patch window see a 16-channel
        ' mode.
        spot.PatchedMode = mode
        Core.Session.Project.AddObject(spot)
        Return spot
    End Function

End Class
