Imports System.IO
Imports Depence_2
Imports V3D
Imports V3D.Defines
Imports V3D.Objects
Imports Xunit

' Jobs that rest on the engine's types and settings and on the control stand-ins: the view menu,
' input boxes, the property grid's editors, the program's and the render settings, animation import.
Public Class EngineSettingsTests
    Implements IDisposable

    ''' <summary>
    ''' The main window returned by Start; tests reach its private menu handlers through
    ''' BehindTheCheck.Invoke.
    ''' </summary>
    Private ReadOnly main As frmMain
    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so each test opens, saves and
    ''' reopens its own project file.
    ''' </summary>
    Private ReadOnly projectFile As FileInfo = BehindTheCheck.NewProjectFile()

    ''' <summary>
    ''' The pre-save folder flag is cleared before the project opens. The dialog record is cleared
    ''' after the project opens, so anything shown while starting or opening doesn't count against
    ''' the later Assert.Empty(BehindTheCheck.Dialogs) checks.
    ''' </summary>
    Public Sub New()
        main = BehindTheCheck.Start()
        Globals.GlobalSettings.setting_Globals.Flag_SavedOnPreSaveFolder = False
        ' OpenRecentProject reports success as a Boolean, so a project that fails to open stops
        ' the test here rather than in a later step.
        Assert.True(Core.GUIActionControl.OpenRecentProject(projectFile))
        BehindTheCheck.Dialogs.Clear()
    End Sub

    ''' <summary>
    ''' Answer is shared between tests, so it is reset first; otherwise one test's dialog handler
    ''' would answer the next test's dialogs.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        BehindTheCheck.Answer = Nothing
        Core.CloseSession()
    End Sub

    ''' <summary>The user clicks button index of the button group.</summary>
    Private Shared Sub Press(ByVal group As DControls.SNButtonGroup, ByVal index As Integer)
        ' ButtonBounds is reached by reflection and gives the rectangle of the button at a
        ' zero-based index. The click lands at its centre using integer division: a rectangle at
        ' (10, 0) of size 40 by 20 is clicked at (30, 10).
        Dim r = DirectCast(BehindTheCheck.Invoke(group, "ButtonBounds", index), Rectangle)
        ' A single left-button press with no wheel delta, sent straight to the group's mouse-down
        ' handler.
        BehindTheCheck.Invoke(group, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, r.X + r.Width \ 2, r.Y + r.Height \ 2, 0))
    End Sub

    <Fact>
    Public Sub EachViewItemShowsItsViewAndThePanoramaButtonsGiveTheDirectionPicked()
        Dim view = RenderView()
        Dim items = {view.LeftToolStripMenuItem, view.IsometricToolStripMenuItem, view.PerspectiveToolStripMenuItem}
        Dim modes = {TViewMode.Left, TViewMode.Isometric, TViewMode.Perspective}
        ' items and modes are paired by index, so each click is checked against the view mode it
        ' should set.
        For i As Integer = 0 To items.Length - 1
            items(i).PerformClick()
            Assert.Equal(modes(i), view.View.ViewMode)
            ' The drop-down opening is raised by hand so the menu refreshes its check marks, as it
            ' would when the user opens it.
            BehindTheCheck.Invoke(view.CameraToolStripMenuItem, "OnDropDownShow", EventArgs.Empty)
            ' Comparing the checked items with a one-element array requires the clicked item to be
            ' checked and the other two to be unchecked.
            Assert.Equal({items(i)}, items.Where(Function(m) m.Checked))
        Next

        ' The selection tool's third panorama button is left to right.
        Core.GUIActionControl.ShowFixtureSelectionTool()
        Dim tool = AllControls(Screen(Of frmScreen_ToolSettings)()).OfType(Of FixtureSelectionTool)().Single()
        ' Index 2 is the third button, because Press counts from zero.
        Press(BehindTheCheck.Find(Of DControls.SNButtonGroup)(tool, "SnButtonGroup2"), 2)
        Assert.Equal(PanoramaTypes.Left_Right, Core.Session.V3DEngine.Toolset.FixtureSelectionTool.PanoramaType)

        ' The arranger pop-up's sixth button raises the X direction.
        Using popUp As New frmPGSetArrangerType()
            ' Never is only the starting value, so the assertion fails if the event isn't raised
            ' or carries another direction.
            Dim raised As PanoramaTypes = PanoramaTypes.Never
            AddHandler popUp.OnChangeArrangerType, Sub(s, t) raised = t
            ' Index 5 is the sixth button.
            Press(BehindTheCheck.Find(Of DControls.SNButtonGroup)(popUp, "BG1"), 5)
            Assert.Equal(PanoramaTypes.X, raised)
        End Using
    End Sub

    <Fact>
    Public Sub TheEditorCameraTakesTheViewBackToWhereItWasBeforeASceneCamera()
        Dim view = RenderView()
        BehindTheCheck.Invoke(view, "RenderPanel_MouseEnter", Nothing, EventArgs.Empty)
        Click(main.ObjectsToolStripMenuItem, main.CameraToolStripMenuItem)
        ' The new scene camera is moved to x = 1000, so picking it visibly changes the view. Reset
        ' then puts the editor view in a known place before the scene camera is picked.
        Core.Session.Project.AllCameras.Single().Position_X = 1000
        view.ResetCameraToolStripMenuItem.PerformClick()
        ' Camera > Scene Camera: the new camera, then the Editor Camera again.
        For Each pick In {1, 0}
            BehindTheCheck.Invoke(view.CameraToolStripMenuItem, "OnDropDownShow", EventArgs.Empty)
            view.SceneCameraToolStripMenuItem.DropDownItems.OfType(Of ToolStripMenuItem)()(pick).PerformClick()
        Next
        ' The expected position is the one set by Reset, not x = 1000, so switching back must
        ' restore the editor view.
        Assert.Equal({0.0F, 500.0F, -1000.0F}, {view.View.Camera.Position.X, view.View.Camera.Position.Y, view.View.Camera.Position.Z})
    End Sub

    <Fact>
    Public Sub CancelOnAddPageAddsNoSchematicPage()
        Dim schematic = Screen(Of frmScreen_SchematicView)()
        Dim pages = Core.Session.Project.SchematicView.Pages
        ' The page count is taken before the click so the check holds however many pages a new
        ' project starts with.
        Dim before As Integer = pages.Count
        ' Forms without a TextBox are left unanswered (False). The input box has its Cancel button
        ' pressed and is marked as answered.
        BehindTheCheck.Answer = Function(f)
                                    If f.Controls.OfType(Of TextBox)().FirstOrDefault() Is Nothing Then Return False
                                    f.Controls.OfType(Of Button)().First(Function(b) b.Text = "Cancel").PerformClick()
                                    Return True
                                End Function
        DirectCast(BehindTheCheck.Find(Of ToolStrip)(schematic, "ToolStrip2").Items("btnAddPage"), ToolStripButton).PerformClick()
        Assert.Equal(before, pages.Count)
        ' Nothing else may be left open or unanswered, so cancelling must not lead to a second
        ' dialog.
        Assert.Empty(BehindTheCheck.Dialogs)
    End Sub

    <Fact>
    Public Sub TheObjectSettingsOfferTheEditorsOfLightsNozzlesProjectorsAndWheels()
        Dim window = Screen(Of frmScreen_ObjectSettings)()
        Dim opened As New List(Of String)
        ' Every form that appears is recorded by type name and cancelled, so opening an editor
        ' changes no object.
        BehindTheCheck.Answer = Function(f)
                                    opened.Add(f.GetType().Name)
                                    f.DialogResult = DialogResult.Cancel
                                    Return True
                                End Function
        window.Show()
        Try
            ' rows and types are paired by index. The projector appears twice because it has two
            ' editors, GeoCorrection and UVMapping.
            Dim rows = {"Photometric", "Characteristic", "GeoCorrection", "UVMapping", "Slots"}
            Dim types = {GetType(TLight), GetType(TFountainObject), GetType(TVideoProjector), GetType(TVideoProjector), GetType(TWheelObject)}
            Dim dropped As Control = Nothing
            For i As Integer = 0 To rows.Length - 1
                Core.GUIAction3D.AddSceneObject(types(i), True, True)
                ' The grid is looked up on each pass, after the new object has been added.
                Dim grid = window.Controls.Find("SnPropertyGrid1", True).Cast(Of SNPropertyGrid)().Single()
                ' Only the last pass's drop-down, the wheel's Slots editor, is kept for the check
                ' below.
                dropped = OpenRow(grid, rows(i)).DroppedDown
            Next
            ' Only three modal dialogs are recorded. The UV mapper is found among the open forms
            ' instead, and the Slots editor is a drop-down, so neither is in the list.
            Assert.Equal({"frmPhotometricDialog", "dlgNozzleCharacteristics", "dlgGeometricCorrection"}, opened)
            Dim mapper = Application.OpenForms.OfType(Of dlgUVMapper)().Single()
            Assert.IsType(Of TVideoProjector)(mapper.ListBox1.Items.Cast(Of Object)().Single())
            mapper.Close()
            ' The editor's slot list must be the same instance as the selected wheel's Slots, so
            ' edits in the drop-down change the wheel directly.
            Assert.Same(DirectCast(Core.Session.Project.SelectionManager.SelectedObjects.Values(0), TWheelObject).Slots, Assert.IsType(Of TPGEdit_Wheel)(dropped).WheelEdit.SlotList)
        Finally
            ' The window is hidden even when an assertion fails, so it isn't left showing for
            ' later tests.
            window.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub AProjectorShowsTheVideoSourcePickedInItsSettings()
        Dim window = Screen(Of frmScreen_ObjectSettings)()
        window.Show()
        Try
            ' The source is added before the projector so the VideoSource row's list already
            ' offers "Clip".
            Core.Session.Project.VideoSources.Add(New TMediaPlayerSource With {.Name = "Clip"})
            Dim projector = DirectCast(Core.GUIAction3D.AddSceneObject(GetType(TVideoProjector), True, True), TVideoProjector)
            OpenRow(window.Controls.Find("SnPropertyGrid1", True).Cast(Of SNPropertyGrid)().Single(), "VideoSource", pick:="Clip")
            Assert.Same(Core.Session.Project.VideoSources.Single(), projector.VideoSource)
        Finally
            window.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub ALaserSourceTypedOnTheFixturePageIsSavedWithTheProject()
        Dim fixture = ScreenTests.PatchedFixture(1)
        ' The laser's parent is the fixture, so the fixture's page shows a Laser Source row for
        ' it.
        Core.Session.Project.AddObject(New TLaser With {.ParentObject = fixture})
        Dim window = Screen(Of frmScreen_ObjectSettings)()
        window.Show()
        Try
            SelectOnly(fixture)
            Dim row = GridRow(window.Controls.Find("SnPropertyGrid1", True).Cast(Of SNPropertyGrid)().Single(), "Laser Source")
            ' The value goes through the row's converter from the string "7", as typed text would.
            ' SetValue is given Nothing because the row's descriptor is not tied to one component.
            row.PropertyDescriptor.SetValue(Nothing, row.PropertyDescriptor.Converter.ConvertFromString("7"))
        Finally
            window.Hide()
        End Try
        Assert.True(Core.GUIActionControl.SaveProject())
        Core.CloseSession()
        ' FileInfo caches the file's state, so it is refreshed before the reopened project is read
        ' from it.
        projectFile.Refresh()
        Assert.True(Core.GUIActionControl.OpenRecentProject(projectFile))
        Assert.Equal("7", Core.Session.Project.AllObjects.OfType(Of TLaser)().Single().LaserSource)
    End Sub

    ''' <summary>An object whose second row points at an object of the first fixture's scene graph.</summary>
    Public Class AttachedPart
        ''' <summary>
        ''' Caption keeps its default, "Bracket", and is checked afterwards to show that the pick
        ''' writes only Target.
        ''' </summary>
        Public Property Caption As String = "Bracket"
        ''' <summary>
        ''' This attribute gives the Target row the editor that opens dlgFixtureChildSelector, which
        ''' the test answers below.
        ''' </summary>
        <Globals.UseSceneGraphObjectEditor>
        Public Property Target As Object
    End Class

    <Fact>
    Public Sub TheFixturePageInvertsThePanMotorAndTurnsOnTheBeamsOfAFixturesLight()
        Dim fixture = ScreenTests.PatchedFixture(1)
        Dim motor As New TMotorObject With {.DefaultMotor = TDefaultMotor.Pan, .ParentObject = fixture}
        Dim light As New TLight With {.ParentObject = fixture}
        Dim window = Screen(Of frmScreen_ObjectSettings)()
        window.Show()
        Try
            SelectOnly(fixture)
            Dim grid = window.Controls.Find("SnPropertyGrid1", True).Cast(Of SNPropertyGrid)().Single()
            ' Both rows belong to the fixture's page, but their values are held by the motor and
            ' the light, which are children of the fixture.
            GridRow(grid, "Invert Pan").PropertyDescriptor.SetValue(Nothing, True)
            GridRow(grid, "Volumetric Beams").PropertyDescriptor.SetValue(Nothing, True)
            ' Selected again, the page reads the motor and the light.
            SelectOnly(fixture)
            ' The grid is rebuilt by selecting again, so these values come from the motor and the
            ' light rather than from what was typed.
            Assert.Equal({True, True}, {GridRow(grid, "Invert Pan").Value, GridRow(grid, "Volumetric Beams").Value})
        Finally
            window.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub AChildPickedInTheRowsDialogGoesToThatRow()
        Dim fixture = ScreenTests.PatchedFixture(1)
        Dim lens As New TNullObject With {.Name = "Lens", .ParentObject = fixture}
        Dim part As New AttachedPart
        ' The grid sits in its own form, separate from the program's windows, and is disposed with
        ' it when the Using block ends.
        Using host As New Form, grid As New SNPropertyGrid With {.Dock = DockStyle.Fill}
            host.Controls.Add(grid)
            host.Show()
            grid.Grid.SelectedObject = part
            BehindTheCheck.Answer = Function(f)
                                        If Not TypeOf f Is dlgFixtureChildSelector Then Return False
                                        Dim tree = BehindTheCheck.Find(Of TreeView)(f, "TreeView1")
                                        ' The tree's first node is picked, and the assertion
                                        ' expects it to be the Lens child.
                                        tree.SelectedNode = tree.Nodes(0)
                                        BehindTheCheck.Find(Of Button)(f, "btnOK").PerformClick()
                                        Return True
                                    End Function
            OpenRow(grid, "Target")
        End Using
        Assert.Same(lens, part.Target)
        Assert.Equal("Bracket", part.Caption)
        Assert.Empty(BehindTheCheck.Dialogs)
    End Sub

    <Fact>
    Public Sub CancelInTheSettingsWindowBringsBackTheDefaultsWhenNoneWereSaved()
        ' The saved settings file is moved aside so the program finds no saved settings when
        ' Cancel is pressed.
        Dim file As New FileInfo(Path.Combine(Globals.Folders.Path_ApplicationSettings.FullName, "GlobalSettings.xml"))
        Dim kept As New FileInfo(file.FullName & ".kept")
        If file.Exists Then file.MoveTo(kept.FullName)
        Try
            BehindTheCheck.Answer = Function(f)
                                        If Not TypeOf f Is frmApplicationSettings Then Return False
                                        ' A value is changed while the dialog is open; Cancel must
                                        ' undo it by going back to the default, 64.
                                        Globals.GlobalSettings.setting_Globals.MaxDMXUniverses = 16
                                        BehindTheCheck.Find(Of Button)(f, "btnCancel").PerformClick()
                                        Return True
                                    End Function
            BehindTheCheck.Invoke(main, "ApplicationSettingsToolStripMenuItem_Click", Nothing, EventArgs.Empty)
            Assert.Equal(64, Globals.GlobalSettings.setting_Globals.MaxDMXUniverses)
        Finally
            ' kept's cached state predates the move, so it is refreshed first. The file is then
            ' restored and the settings reloaded so later tests see the original values.
            kept.Refresh()
            If kept.Exists Then kept.MoveTo(file.FullName)
            Globals.GlobalSettings.Load()
        End Try
    End Sub

    ''' <summary>The render settings shown in the object settings, the lighting no longer rendered.</summary>
    Private Function RenderSettingsWithoutLighting() As RenderSettingsControl
        BehindTheCheck.Invoke(main, "RenderSettingsToolStripMenuItem_Click", Nothing, EventArgs.Empty)
        Dim control = AllControls(Screen(Of frmScreen_ObjectSettings)()).OfType(Of RenderSettingsControl)().Single()
        ' Button index 1 opens the page whose Enabled row is read back as Lighting.Enabled.
        Press(BehindTheCheck.Find(Of DControls.SNButtonGroup)(control, "buttonGroup"), 1)
        GridRow(control.SnPropertyGrid1, "Enabled").PropertyDescriptor.SetValue(Nothing, False)
        Return control
    End Function

    <Fact>
    Public Sub AnEditOfTheRenderSettingsShownIsSavedWithTheProject()
        Dim control = RenderSettingsWithoutLighting()
        ' Button index 4 opens the page whose Exposure row is read back as PostFX.Exposure.
        Press(BehindTheCheck.Find(Of DControls.SNButtonGroup)(control, "buttonGroup"), 4)
        GridRow(control.SnPropertyGrid1, "Exposure").PropertyDescriptor.SetValue(Nothing, 2.5F)
        Assert.True(Core.GUIActionControl.SaveProject())
        Core.CloseSession()
        projectFile.Refresh()
        ' The values are read after closing and reopening, so they must come from the saved
        ' project file.
        Assert.True(Core.GUIActionControl.OpenRecentProject(projectFile))
        Assert.Equal(2.5F, Core.Session.V3DEngine.CurrentRenderSettings.PostFX.Exposure)
        Assert.False(Core.Session.V3DEngine.CurrentRenderSettings.Lighting.Enabled)
    End Sub

    <Fact>
    Public Sub NewAsCopyOfTheRenderSettingsRendersWhatTheOriginalRenders()
        Dim control = RenderSettingsWithoutLighting()
        ' "Night" is set up before the click as the reply to the name prompt that New As Copy
        ' shows.
        TypeIn("Night")
        control.NewAsCopyToolStripMenuItem.PerformClick()
        Assert.Equal("Night", Core.Session.V3DEngine.CurrentRenderSettings.Name)
        ' The copy must keep the change made before it, lighting turned off.
        Assert.False(Core.Session.V3DEngine.CurrentRenderSettings.Lighting.Enabled)
    End Sub

    <Fact>
    Public Sub ImportAnimationTakesAFileWithAnAnimationAndLeavesTheAnimationForOneWithout()
        Dim animation = DirectCast(Core.GUIAction3D.AddSceneObject(GetType(TBoneAnimation), True, True), TBoneAnimation)
        ' A GUID in the name keeps files from separate runs apart. The glTF file below reuses this
        ' name with another extension.
        Dim still = Path.Combine(projectFile.DirectoryName, "still" & Guid.NewGuid().ToString("N") & ".obj")
        ' An OBJ with one triangle and no animation.
        IO.File.WriteAllText(still, "o Box" & vbLf & "v 0 0 0" & vbLf & "v 1 0 0" & vbLf & "v 0 1 0" & vbLf & "f 1 2 3" & vbLf)
        BehindTheCheck.Answer = Function(f) PickFile(f, still, "Open")
        Screen(Of frmScreen_Hierachy)().ImportAnimationToolStripMenuItem.PerformClick()
        ' The import is refused: the animation keeps no file, and the log names the file that was
        ' tried.
        Assert.Null(animation.AnimationFile)
        Assert.Contains("The file holds no animation." & vbTab & still, ScreenTests.LogText())

        ' A glTF file whose node "Arm" moves 1 along x in a second.
        Dim keys = {0F, 1.0F, 0F, 0F, 0F, 1.0F, 0F, 0F}.SelectMany(AddressOf BitConverter.GetBytes).ToArray()
        Dim walk = Path.ChangeExtension(still, ".gltf")
        ' The two bufferViews split the one buffer at byte 8. Component type 5126 is glTF's 32-bit
        ' float, so the accessors read two scalars and two VEC3 values.
        IO.File.WriteAllText(walk, "{""asset"":{""version"":""2.0""},""scene"":0,""scenes"":[{""nodes"":[0]}],""nodes"":[{""name"":""Arm""}]," &
            """buffers"":[{""byteLength"":32,""uri"":""data:application/octet-stream;base64," & Convert.ToBase64String(keys) & """}]," &
            """bufferViews"":[{""buffer"":0,""byteLength"":8},{""buffer"":0,""byteOffset"":8,""byteLength"":24}]," &
            """accessors"":[{""bufferView"":0,""componentType"":5126,""count"":2,""type"":""SCALAR"",""min"":[0],""max"":[1]},{""bufferView"":1,""componentType"":5126,""count"":2,""type"":""VEC3""}]," &
            """animations"":[{""channels"":[{""sampler"":0,""target"":{""node"":0,""path"":""translation""}}],""samplers"":[{""input"":0,""output"":1}]}]}")
        BehindTheCheck.Answer = Function(f) PickFile(f, walk, "Open")
        Screen(Of frmScreen_Hierachy)().ImportAnimationToolStripMenuItem.PerformClick()
        ' A file with an animation is taken, and its full path is stored on the animation object.
        Assert.Equal(walk, animation.AnimationFile)
        Assert.Empty(BehindTheCheck.Dialogs)
    End Sub

    <Fact>
    Public Sub TheNozzleDialogsAddButtonAddsHeightsToAFountainWithoutAny()
        ' A new fountain starts with no heights; each press of the dialog's add button adds one.
        Dim fountain = DirectCast(Core.GUIAction3D.AddSceneObject(GetType(TFountainObject), True, True), TFountainObject)
        BehindTheCheck.Answer = Function(f)
                                    If Not TypeOf f Is dlgNozzleCharacteristics Then Return False
                                    DirectCast(f, dlgNozzleCharacteristics).ToolStripButton1.PerformClick()
                                    DirectCast(f, dlgNozzleCharacteristics).ToolStripButton1.PerformClick()
                                    f.DialogResult = DialogResult.OK
                                    Return True
                                End Function
        OpenRow(AllControls(Screen(Of frmScreen_ObjectSettings)()).OfType(Of SNPropertyGrid)().First(), "Characteristic")
        ' Two presses give exactly two heights, and only after the dialog closes with OK.
        Assert.Equal(2, fountain.Characteristic.Items.Count)
        Assert.Empty(BehindTheCheck.Dialogs)
    End Sub

    <Fact>
    Public Sub AFountainsNozzleHeightsAreKeptWhenTheProjectIsSavedAndOpened()
        Core.GUIAction3D.AddSceneObject(GetType(TFountainObject), True, True)
        ' The user adds a row in the fountain's nozzle dialog and types 800 as its height.
        BehindTheCheck.Answer = Function(f)
                                    If Not TypeOf f Is dlgNozzleCharacteristics Then Return False
                                    Dim dlg = DirectCast(f, dlgNozzleCharacteristics)
                                    dlg.ToolStripButton1.PerformClick()
                                    ' The cell is found by its bound property name, so the column
                                    ' order in the grid doesn't matter.
                                    dlg.GridControl1.Rows(0).Cells.Cast(Of DataGridViewCell)().Single(Function(c) c.OwningColumn.DataPropertyName = "Height").Value = 800.0F
                                    f.DialogResult = DialogResult.OK
                                    Return True
                                End Function
        OpenRow(AllControls(Screen(Of frmScreen_ObjectSettings)()).OfType(Of SNPropertyGrid)().First(), "Characteristic")
        BehindTheCheck.SaveAndOpenAgain(projectFile)
        Assert.Equal(800.0F, Core.Session.Project.AllObjects.OfType(Of TFountainObject)().Single().Characteristic.Items.Single().Height)
    End Sub

    <Fact>
    Public Sub TheGeometricCorrectionKeepsTheWaterScreenMaskAndShowsItAgain()
        Dim window = Screen(Of frmScreen_ObjectSettings)()
        window.Show()
        Dim projector = DirectCast(Core.GUIAction3D.AddSceneObject(GetType(TVideoProjector), True, True), TVideoProjector)
        ' -1 marks the first opening. A mask value is never negative, so -1 can't be confused with
        ' a value read back.
        Dim shown As Double = -1
        BehindTheCheck.Answer = Function(f)
                                    If Not TypeOf f Is dlgGeometricCorrection Then Return False
                                    Dim mask = DirectCast(f, dlgGeometricCorrection).lbWaterScreen
                                    ' The first time the user sets the mask to 30 %, the second time it is read.
                                    If shown = -1 Then BehindTheCheck.Invoke(mask, "UserSetValue", 30.0R)
                                    ' On the first opening this holds the 30 just set. The second
                                    ' opening overwrites it with the value the dialog loaded.
                                    shown = mask.Value
                                    f.DialogResult = DialogResult.OK
                                    Return True
                                End Function
        Try
            Dim grid = window.Controls.Find("SnPropertyGrid1", True).Cast(Of SNPropertyGrid)().Single()
            ' The row is opened twice: the first time to set the mask, the second to check that
            ' the dialog shows it again.
            OpenRow(grid, "GeoCorrection")
            OpenRow(grid, "GeoCorrection")
        Finally
            window.Hide()
        End Try
        ' The stored mask is a Single of 30, while the dialog showed 30 as a Double.
        Assert.Equal(30.0F, projector.GeoCorrection.WaterScreenMask)
        Assert.Equal(30.0R, shown)
    End Sub

End Class
