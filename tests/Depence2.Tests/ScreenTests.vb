Imports System.IO
Imports Depence_2
Imports V3D
Imports V3D.Objects
Imports V3D.Tools
Imports Xunit

' The dock screens that the session's screen manager pools, each doing its job in an open session.
Public Class ScreenTests
    Inherits OpenProjectTests

    ''' <summary>A fixture of four channels in the project, patched to universe 1 from the address.</summary>
    Friend Shared Function PatchedFixture(ByVal address As Integer) As TFixture
        ' The fixture gets one mode with four DMX sources on slots 1 to 4, each pointing back to
        ' it, and that mode is patched. With address 5 the slots land on channels 5 to 8, which
        ' the patching-grid tests read back.
        Dim spot As New TFixture With {.Name = "Spot"}
        Dim mode As New TFeatureMode(spot) With {.Name = "Mode 1"}
        For slot As Integer = 1 To 4
            mode.DataSources.Add(New TSource_DMX With {.Name = "Channel " & slot, .Slot1 = slot, .MyFixture = spot})
        Next
        spot.Modes.Add(mode)
        spot.PatchedMode = mode
        Core.Session.Project.AddObject(spot)
        spot.DMXLine = 0
        spot.DMXStartAddr = address
        Return spot
    End Function

    <Fact>
    Public Sub TheControlPanelsPlayAndStopReachTheSequencer()
        Dim panel = Screen(Of frmScreen_ControlPanel)()
        Dim pressed As New List(Of String)
        Dim play As TEvent.Sequence_Editor_Press_PlayEventHandler = Sub(s) pressed.Add("play")
        Dim [stop] As TEvent.Sequence_Editor_Press_StopEventHandler = Sub(s) pressed.Add("stop")
        ' Both handlers are kept in locals so that RemoveHandler in Finally detaches the same
        ' delegates. TEvent's events are shared, so a handler left attached would record presses
        ' in later tests.
        AddHandler TEvent.Sequence_Editor_Press_Play, play
        AddHandler TEvent.Sequence_Editor_Press_Stop, [stop]
        Try
            ' The panel is not on screen, where PerformClick would do nothing: the click itself.
            BehindTheCheck.Invoke(BehindTheCheck.Find(Of Button)(panel, "btnPlay"), "OnClick", EventArgs.Empty)
            BehindTheCheck.Invoke(BehindTheCheck.Find(Of Button)(panel, "btnStop"), "OnClick", EventArgs.Empty)
        Finally
            RemoveHandler TEvent.Sequence_Editor_Press_Play, play
            RemoveHandler TEvent.Sequence_Editor_Press_Stop, [stop]
        End Try
        Assert.Equal({"play", "stop"}, pressed)
    End Sub

    <Fact>
    Public Sub TheLayerScreenAddsANewLayerToTheProjectAndListsIt()
        Dim layers = Screen(Of frmScreen_Layer)()
        ' TypeIn is called before the click, so "Rigging" is ready when the new layer asks for its
        ' name.
        TypeIn("Rigging")
        DirectCast(BehindTheCheck.Find(Of ToolStrip)(layers, "ToolStrip1").Items("btnNewLayer"), ToolStripButton).PerformClick()
        Assert.Contains(Core.Session.Project.AllLayers, Function(l) l.Name = "Rigging")
        Dim list = BehindTheCheck.Find(Of ListView)(layers, "lvLayers")
        ' The list's item texts must match the project's layer names in the same order, so every
        ' layer is listed, not only the new one.
        Assert.Equal(Core.Session.Project.AllLayers.Select(Function(l) l.Name), list.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
    End Sub

    <Fact>
    Public Sub TheLibraryListsTheFixtureTypesToDragIntoTheScene()
        Dim library = Screen(Of frmScreen_Library)()
        Dim list = BehindTheCheck.Find(Of ListBox)(library, "ListBox1")
        ' Each item's Item_type field is read by reflection. The check passes if any item's field
        ' holds TFixture.
        Assert.Contains(list.Items.Cast(Of Object)(), Function(item) item.GetType().GetField("Item_type").GetValue(item) Is GetType(TFixture))
    End Sub

    <Fact>
    Public Sub ThePatchingGridShowsAPatchedFixturesChannels()
        Dim fixture = PatchedFixture(5)
        fixture.PatchColor = Color.FromArgb(255, 0, 200, 0)
        Dim grid As DMXPatchingGrid = Screen(Of frmScreen_PatchingGrid)().PatchingGrid
        ' 48 × 10 + 30 = 510 pixels wide fits ten 48-pixel cells with 30 to spare beside them. 16
        ' × 60 = 960 high gives sixty rows of 16.
        grid.Size = New Size(48 * 10 + 30, 16 * 60)
        Using picture As New Bitmap(grid.Width, grid.Height)
            grid.DrawToBitmap(picture, New Rectangle(Point.Empty, grid.Size))
            ' Ten cells a row of 48 by 16: channels 5 to 8 are the row's fifth to eighth cells, filled beside their number.
            For Each channel In {5, 8}
                ' x = (channel − 1) × 48 + 5: channel 5 gives 197 and channel 8 gives 341, each 5
                ' pixels into its cell. y = 3 lies in the first row. Colours are compared by ARGB
                ' value.
                Assert.Equal(fixture.PatchColor.ToArgb(), picture.GetPixel((channel - 1) * 48 + 5, 3).ToArgb())
            Next
            ' 8 × 48 + 5 = 389 lies in the ninth cell, channel 9, just past the fixture's four
            ' channels, so it must not have the patch colour.
            Assert.NotEqual(fixture.PatchColor.ToArgb(), picture.GetPixel(8 * 48 + 5, 3).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub ThePatchingGridShowsAFixtureBroughtBackByUndoOfItsDelete()
        Dim fixture = PatchedFixture(5)
        fixture.PatchColor = Color.FromArgb(255, 0, 200, 0)
        Dim grid As DMXPatchingGrid = Screen(Of frmScreen_PatchingGrid)().PatchingGrid
        grid.Size = New Size(48 * 10 + 30, 16 * 60)
        SelectOnly(fixture)
        ' PressText answers the delete confirmation by pressing its "Yes" button.
        BehindTheCheck.Answer = Function(f) PressText(f, "Yes")
        Click(main.EditToolStripMenuItem, main.DeleteToolStripMenuItem)
        Using picture As New Bitmap(grid.Width, grid.Height)
            grid.DrawToBitmap(picture, New Rectangle(Point.Empty, grid.Size))
            Click(main.EditToolStripMenuItem, main.UndoToolStripMenuItem)
            ' The second drawing, made after Undo, covers the first one, which showed the grid
            ' with the fixture deleted.
            grid.DrawToBitmap(picture, New Rectangle(Point.Empty, grid.Size))
            ' 4 × 48 + 5 = 197 is inside channel 5's cell, the restored fixture's first channel.
            Assert.Equal(fixture.PatchColor.ToArgb(), picture.GetPixel(4 * 48 + 5, 3).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub TheToolPaneShowsTheArrangeTool()
        Dim pane = Screen(Of frmScreen_ToolSettings)()
        Core.GUIAction3D.ArrangeSelectedObjects()
        Assert.Single(BehindTheCheck.Find(Of Panel)(pane, "pnlTool").Controls.OfType(Of ArrangeTool)())
        Assert.Equal("Arrange", BehindTheCheck.Find(Of Label)(pane, "lblTool").Text)
        Core.GUIAction3D.SelectPivot_Move()
        ' After switching to pivot move, no ArrangeTool is left in pnlTool, so the pane replaces
        ' its tool control rather than stacking tools.
        Assert.Empty(BehindTheCheck.Find(Of Panel)(pane, "pnlTool").Controls.OfType(Of ArrangeTool)())
    End Sub

    <Fact>
    Public Sub TheVideoSourcesScreenAddsAMediaPlayer()
        Dim window = Screen(Of frmScreen_VideoSources)()
        ' Controls.Find with True searches nested children by name. Single asserts that exactly
        ' one GroupedListBox1 exists.
        Dim sources = window.Controls.Find("GroupedListBox1", True).Cast(Of DControls.GroupedListBox)().Single()
        TypeIn("Backdrop")
        Dim strip = BehindTheCheck.Find(Of ToolStrip)(window, "ToolStrip1")
        DirectCast(strip.Items("ToolStripDropDownButton1"), ToolStripDropDownButton).DropDownItems("AddMediaPlayerToolStripMenuItem").PerformClick()
        ' Single also proves that the project held no other video source.
        Assert.IsType(Of TMediaPlayerSource)(Core.Session.Project.VideoSources.Single())
        Assert.Equal("Backdrop", Core.Session.Project.VideoSources.Single().Name)
        Assert.Equal("Backdrop", sources.Items.Cast(Of DControls.TGroupedListBoxItem)().Single().Text)
    End Sub

    Friend Shared Function LogText() As String
        ' Every .log file in the log folder is read and joined, so a logged line is found
        ' whichever file it went to.
        Return String.Join("", Globals.Folders.Path_LogFiles.GetFiles("*.log").Select(Function(f) File.ReadAllText(f.FullName)))
    End Function

    <Fact>
    Public Sub ACommandTypedInTheCommandWindowIsRunAndLogged()
        Dim window = Screen(Of frmScreen_CommandWindow)()
        ' The Guid in "N" format makes the line unique, so a match in the log files cannot come
        ' from an earlier test or run.
        Dim line = "Fixture 1 At 50 " & Guid.NewGuid().ToString("N")
        Dim box = BehindTheCheck.Find(Of TextBox)(window, "txtCommand")
        box.Text = line
        ' Enter goes through the protected OnKeyDown by reflection. The box must then be emptied,
        ' the line echoed after "> " in txtLog, and logged as "cmd", a tab, then the line.
        BehindTheCheck.Invoke(box, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        Assert.Equal("", box.Text)
        Assert.Contains("> " & line, BehindTheCheck.Find(Of TextBox)(window, "txtLog").Text)
        Assert.Contains("cmd" & vbTab & line, LogText())
    End Sub

    <Fact>
    Public Sub TheMacroEditorRunsTheWrittenMacro()
        Dim editor = Screen(Of frmScreen_MacroEditor)()
        Dim line = "Group 2 Full " & Guid.NewGuid().ToString("N")
        editor.Controls.Find("CRTB1", True).Single().Text = line
        Dim strip = editor.Controls.Find("ToolStrip1", True).Cast(Of ToolStrip)().Single()
        ' btnStart runs the written text, and the log entry shows it reached the same command
        ' logging as the command window.
        strip.Items("btnStart").PerformClick()
        Assert.Contains("cmd" & vbTab & line, LogText())
    End Sub

    <Fact>
    Public Sub ThePatchingGridRepaintsWhenScrolled()
        Dim window = Screen(Of frmScreen_PatchingGrid)()
        window.Show()
        Dim grid As DMXPatchingGrid = window.PatchingGrid
        Dim repaints As Integer
        ' The handler counts Invalidated events, so each scroll below must raise exactly one.
        AddHandler grid.Invalidated, Sub(s, e) repaints += 1
        ' Scrolls of one row (16) vertically and one cell (48) horizontally go through each
        ' scrollbar's OnScroll by reflection.
        BehindTheCheck.Invoke(grid.VS1, "OnScroll", New ScrollEventArgs(ScrollEventType.SmallIncrement, 0, 16))
        Assert.Equal(1, repaints)
        BehindTheCheck.Invoke(grid.HS1, "OnScroll", New ScrollEventArgs(ScrollEventType.SmallIncrement, 0, 48))
        Assert.Equal(2, repaints)
        window.Hide()
    End Sub

    <Fact>
    Public Sub TheProgrammersTabIsMarkedWhileItHoldsChannels()
        Dim programmer = Screen(Of frmScreen_Programmer)()
        Dim source = PatchedFixture(1).PatchedMode.DataSources(0)
        Dim tools = Core.Session.Project.ProgrammerTools
        ' A Modify fade to 1 on the fixture's first source puts that channel into the programmer.
        tools.Programmer_FadeTo({New TFadeCommand(source, TChaseChannel.FADE_VALUE_TYPES.Modify, 1, 0)})
        ' The status timer's Tick handler is invoked directly instead of waiting for the timer.
        ' TabText gains " *" while channels are held and loses it after Programmer_ClearChannel.
        BehindTheCheck.Invoke(programmer, "tiCheckUpdateStatus_Tick", Nothing, EventArgs.Empty)
        Assert.Equal(programmer.Text & " *", programmer.TabText)
        tools.Programmer_ClearChannel(source)
        BehindTheCheck.Invoke(programmer, "tiCheckUpdateStatus_Tick", Nothing, EventArgs.Empty)
        Assert.Equal(programmer.Text, programmer.TabText)
    End Sub

    <Fact>
    Public Sub TheDebuggersButtonsShowTheirObjectInTheGrid()
        Using debugger As New frmDebuggerControlPropertys
            debugger.Show()
            Dim grid = BehindTheCheck.Find(Of DevExpress.XtraVerticalGrid.PropertyGridControl)(debugger, "PG1")
            ' Button6 must show the project's ProjectInfo, Button1 an object whose PatchedChannels
            ' is 4 (the four sources of the fixture just patched), and Button7 an empty grid.
            BehindTheCheck.Find(Of Button)(debugger, "Button6").PerformClick()
            Assert.Same(Core.Session.Project.ProjectInfo, grid.SelectedObject)
            PatchedFixture(1)
            BehindTheCheck.Find(Of Button)(debugger, "Button1").PerformClick()
            ' SelectedObject is an Object, so PatchedChannels is read through late binding.
            Assert.Equal(4, CInt(grid.SelectedObject.PatchedChannels))
            BehindTheCheck.Find(Of Button)(debugger, "Button7").PerformClick()
            Assert.Null(grid.SelectedObject)
        End Using
    End Sub

    <Fact>
    Public Sub TheProgrammersEffectPageShowsTheEditorOfTheChosenEffect()
        Dim page As ctrFXContainer = Screen(Of frmScreen_Programmer)().CtrFXContainer1
        Using host As New Form
            ' Shown on a window of its own, so that its editors' visibility can be seen.
            host.Controls.Add(page)
            host.Show()
            Dim sources = PatchedFixture(1).PatchedMode.DataSources.Take(1).ToList()
            page.ShowFX_Color(sources)
            ' After each ShowFX_* call exactly one child of the page is visible, and its type
            ' shows which editor was chosen.
            Assert.IsType(Of ctrFXGradientTool)(page.Controls.Cast(Of Control)().Single(Function(c) c.Visible))
            page.ShowFX_Forms(sources)
            Assert.IsType(Of ctrFormsEditor)(page.Controls.Cast(Of Control)().Single(Function(c) c.Visible))
            page.ShowFX_Wave(sources)
            Assert.IsType(Of ctrFXWaveTool_R2)(page.Controls.Cast(Of Control)().Single(Function(c) c.Visible))
        End Using
    End Sub

    <Fact>
    Public Sub TheMacroEditorExportsTheMacroToTheNamedScriptFile()
        Dim editor = Screen(Of frmScreen_MacroEditor)()
        editor.Controls.Find("CRTB1", True).Single().Text = "Group 2 Full"
        ' Removing ".depence" from a fresh project path gives an unused base name. The exported
        ' file is read back with ".dsr" appended to that name.
        Dim file = BehindTheCheck.NewProjectFile().FullName.Replace(".depence", "")
        BehindTheCheck.Answer = Function(f) PickFile(f, file, "Save")
        editor.Controls.Find("ToolStrip1", True).Cast(Of ToolStrip)().Single().Items("btnExport").PerformClick()
        Assert.Equal("Group 2 Full", IO.File.ReadAllText(file & ".dsr"))
    End Sub

    ''' <summary>
    ''' The grid is built alone, not taken from a screen. Drawing at 60 pixels wide must not fail,
    ''' and point (5, 3) must still map to channel 1.
    ''' </summary>
    <Fact>
    Public Sub ThePatchingGridPaintsWhenNarrowerThanACellBesideItsScrollbar()
        ' One cell of 48 would fit the width, but not beside the vertical scrollbar.
        Using grid As New DMXPatchingGrid With {.Size = New Size(60, 16 * 60)}, picture As New Bitmap(60, 16 * 60)
            grid.DrawToBitmap(picture, New Rectangle(Point.Empty, grid.Size))
            Assert.Equal(1, grid.GetChannelAtPosition(New Point(5, 3)))
        End Using
    End Sub

End Class

' The fixture builder's screens, in the session that New Fixture Asset opens.
Public Class BuilderScreenTests
    Implements IDisposable

    ''' <summary>
    ''' main is kept from Start so that tests can pass it as the sender of TEvent events.
    ''' </summary>
    Private ReadOnly main As frmMain

    ''' <summary>
    ''' xUnit makes a new instance for each test, so every test starts the application and opens its
    ''' own fixture-asset session. The dialogs recorded while the session opened are cleared.
    ''' </summary>
    Public Sub New()
        main = BehindTheCheck.Start()
        main.NewFixtureAsset(Nothing)
        Assert.IsType(Of TSession_AssetBuilder)(Core.Session)
        BehindTheCheck.Dialogs.Clear()
    End Sub

    ''' <summary>
    ''' Runs after each test and closes the session that the constructor opened.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Core.CloseSession()
    End Sub

    <Fact>
    Public Sub TheAssetInfoEditsThePackageOfTheFixtureBeingBuilt()
        Dim info = Screen(Of frmScreen_AssetInfo)()
        Dim grid = BehindTheCheck.Find(Of PropertyGrid)(info, "pgInfo")
        ' The grid edits the session's own CurrentAssetPackageInfo instance, not a copy of it.
        Assert.Same(Core.Session.CurrentAssetPackageInfo, grid.SelectedObject)
        Assert.Equal(PackageType.pFixture, DirectCast(grid.SelectedObject, PackageInfo).PackageType)
    End Sub

    <Fact>
    Public Sub TheBuildersToolMenuChecksTheChosenTool()
        Dim menu = Screen(Of frmScreen_Menu_FixtureBuilder)()
        Dim strip = BehindTheCheck.Find(Of ToolStrip)(menu, "ToolStrip1")
        strip.Items("btnRotateTool").PerformClick()
        Assert.Equal(TToolType.Rotate, Core.Session.V3DEngine.Toolset.CurrentToolType)
        ' Exactly one button is checked, btnRotateTool, so choosing a tool unchecks the others.
        Assert.Equal({"btnRotateTool"}, strip.Items.OfType(Of ToolStripButton)().Where(Function(b) b.Checked).Select(Function(b) b.Name))
    End Sub

    <Fact>
    Public Sub TheDMXSettingsShowTheFixturesModesAndEditTheChosenSource()
        ' Single asserts that the new asset holds exactly one fixture.
        Dim fixture As TFixture = Core.Session.Project.AllFixtures.Single()
        Dim mode As New TFeatureMode(fixture) With {.Name = "Standard"}
        mode.DataSources.Add(New TSource_DMX With {.Name = "Dimmer", .Slot1 = 1, .MyFixture = fixture})
        fixture.Modes.Add(mode)
        ' The event is raised by hand, after the mode is added and before the screen is fetched,
        ' so that the settings show the changed fixture.
        TEvent.Raise_AssetBuilderFixtureChanged(main)

        Dim settings = Screen(Of screen_DMXSettings)()
        settings.Show()
        Dim tree = BehindTheCheck.Find(Of TreeView)(settings, "tvSources")
        Assert.Same(mode, tree.Nodes.Cast(Of TreeNode)().Single().Tag)
        ' The tree's only root is the mode, and its first child node is the "Dimmer" source.
        Dim sourceNode = tree.Nodes(0).Nodes(0)
        ' Selecting the source node shows the source editor filled with that source's name.
        tree.SelectedNode = sourceNode
        Dim editor = BehindTheCheck.Find(Of ctrSet_DMXSourceSettings)(settings, "DMXSourceSettings")
        Assert.True(editor.Visible)
        Assert.Equal("Dimmer", BehindTheCheck.Find(Of TextBox)(editor, "txtName").Text)
        settings.Hide()
    End Sub

End Class
