Imports System.IO
Imports Depence_2
Imports V3D
Imports Rentelin.Shared
Imports Rentelin.Cloud.AssetLibrary
Imports Xunit

' Dialogs the program opens, filled as a user would, with what their callers receive.
Public Class DialogTests

    Public Sub New()
        BehindTheCheck.Start()
    End Sub

    <Fact>
    Public Sub TheTimeCodeInputHandsBackTheEnteredTime()
        BehindTheCheck.Answer = Function(f)
                                    If Not TypeOf f Is dlgInputTimeCode Then Return False
                                    BehindTheCheck.Find(Of NumericUpDown)(f, "numMinutes").Value = 2
                                    BehindTheCheck.Find(Of Button)(f, "btnOK").PerformClick()
                                    Return True
                                End Function
        Dim time = Core.GUIActionControl.ShowTimecodeInputBox(Nothing, New Globals.TTimeCode(10.5, Globals.TimeCodeResolution.TC_30))
        BehindTheCheck.Answer = Nothing
        Assert.Equal(130.5, time.TotalSeconds, 3)
    End Sub

    <Fact>
    Public Sub ANewProjectGetsItsOwnFolderAndNeverOverwritesOne()
        Dim location As String = Path.GetDirectoryName(BehindTheCheck.NewProjectFile().FullName)
        Using dlg As New frmNewProject
            dlg.Show()
            BehindTheCheck.Find(Of TextBox)(dlg, "txtLocation").Text = location
            BehindTheCheck.Find(Of TextBox)(dlg, "txtName").Text = "Arena"
            BehindTheCheck.Find(Of Button)(dlg, "btnOK").PerformClick()
            Assert.Equal(DialogResult.OK, dlg.DialogResult)
            Assert.True(Directory.Exists(dlg.ProjectFolder))
            Assert.Equal("Arena", Path.GetFileName(dlg.ProjectFolder))
        End Using
        File.WriteAllText(Path.Combine(location, "Arena", "Arena.depence"), "")
        Using dlg As New frmNewProject
            dlg.Show()
            BehindTheCheck.Find(Of TextBox)(dlg, "txtLocation").Text = location
            BehindTheCheck.Find(Of TextBox)(dlg, "txtName").Text = "Arena"
            BehindTheCheck.Answer = Function(f) f IsNot dlg AndAlso f.Modal AndAlso f.Text <> "" AndAlso CloseIt(f)
            BehindTheCheck.Find(Of Button)(dlg, "btnOK").PerformClick()
            BehindTheCheck.Answer = Nothing
            Assert.Equal("", dlg.ProjectFolder)
        End Using
    End Sub

    <Fact>
    Public Sub ClosingAProjectAsksFirstAndCancelKeepsItOpen()
        Dim main As frmMain = BehindTheCheck.Start()
        Assert.True(Core.GUIActionControl.OpenRecentProject(BehindTheCheck.NewProjectFile()))
        Press(Of dlgExitDepence)("btnCancel")
        BehindTheCheck.Invoke(main, "CloseProjectToolStripMenuItem_Click", Nothing, EventArgs.Empty)
        Assert.NotNull(Core.Session.Project)
        Press(Of dlgExitDepence)("btnNo")
        BehindTheCheck.Invoke(main, "CloseProjectToolStripMenuItem_Click", Nothing, EventArgs.Empty)
        BehindTheCheck.Answer = Nothing
        Assert.True(Core.Session Is Nothing OrElse Core.Session.Project Is Nothing)
        ' The next project opens after the closed one.
        Assert.True(Core.GUIActionControl.OpenRecentProject(BehindTheCheck.NewProjectFile()))
        Assert.Empty(BehindTheCheck.Dialogs)
        Core.CloseSession()
    End Sub

    <Fact>
    Public Sub AnUnlicensedTerrainToolNamesTheMissingModuleAndLeavesTheMoveTool()
        Assert.True(Core.GUIActionControl.OpenRecentProject(BehindTheCheck.NewProjectFile()))
        Dim modules As String() = Nothing
        BehindTheCheck.Answer = Function(f)
                                    If Not TypeOf f Is dlgMissingModule Then Return False
                                    modules = BehindTheCheck.Find(Of ListBox)(f, "ListBox1").Items.Cast(Of String)().ToArray()
                                    f.DialogResult = DialogResult.OK
                                    Return True
                                End Function
        Core.GUIAction3D.SelectTerrainTool()
        BehindTheCheck.Answer = Nothing
        Assert.Equal({Globals.Modules.Terrains.ToString()}, modules)
        Assert.Equal(V3D.TToolType.Move, Core.Session.V3DEngine.Toolset.CurrentToolType)
        Core.CloseSession()
    End Sub

    ''' <summary>Answers the next dialog of the type: fill fills it as a user would and presses its button.</summary>
    Private Shared Sub Fill(Of T As Form)(ByVal fill As Action(Of T))
        BehindTheCheck.Answer = Function(f)
                                    If Not TypeOf f Is T Then Return False
                                    fill(DirectCast(f, T))
                                    Return True
                                End Function
    End Sub

    Private Shared Sub Click(ByVal form As Form, ByVal button As String)
        BehindTheCheck.Find(Of Button)(form, button).PerformClick()
    End Sub

    <Fact>
    Public Sub AddingAnAssetPlacesTheChosenNumberOfCopiesAtTheOffsets()
        Assert.True(Core.GUIActionControl.OpenRecentProject(BehindTheCheck.NewProjectFile()))
        Dim template As New V3D.Objects.T3DCube With {.Name = "Block"}
        Dim part As New V3D.Objects.T3DCube With {.Name = "Part", .ParentObject = template}
        Fill(Of frmAddObjects)(Sub(f)
                                   f.numObjects.Value = 4
                                   f.InputLabel_0.Value = 8
                                   f.InputLabel_2.Value = -2
                                   Click(f, "btnOK")
                               End Sub)
        Core.GUIAction3D.AddAssetToProject(template, True)
        BehindTheCheck.Answer = Nothing
        Dim copies = Core.Session.Project.AllObjects.Where(Function(o) o.Name = "Block").ToList()
        Assert.Equal({0.0F, 8, 16, 24}, copies.Select(Function(o) o.Position.X).OrderBy(Function(x) x))
        Assert.All(copies, Sub(o) Assert.Equal(-2.0F * (o.Position.X / 8), o.Position.Z))
        Assert.Equal(4, Core.Session.Project.AllObjects.Where(Function(o) o.Name = "Part").Count)
        ' Undo takes the copies away with their parts.
        Rentelin.Shared.UndoRedo.UndoManager.Undo()
        Assert.DoesNotContain(Core.Session.Project.AllObjects, Function(o) o.Name = "Block" OrElse o.Name = "Part")
        Assert.Empty(BehindTheCheck.Dialogs)
        Core.CloseSession()
    End Sub

    <Fact>
    Public Sub DuplicatingSpreadsTheCopiesOverTheTotalLength()
        Assert.True(Core.GUIActionControl.OpenRecentProject(BehindTheCheck.NewProjectFile()))
        Dim cube As V3D.Objects.TNullObject = Core.GUIAction3D.AddSceneObject(GetType(V3D.Objects.T3DCube), True, True)
        cube.Name = "Truss"
        Core.Session.Project.SelectionManager.Selection_Clear(Nothing, False)
        Core.Session.Project.SelectionManager.Selection_Add(Nothing, New List(Of V3D.Objects.TNullObject) From {cube}, False)
        Fill(Of frmAddObjects)(Sub(f)
                                   f.numObjects.Value = 4
                                   f.InputLabel_1.Value = 8
                                   f.RadioButton2.Checked = True
                                   Click(f, "btnOK")
                               End Sub)
        Core.GUIAction3D.DuplicateObject(Core.Session.Project.SelectionManager.SelectedObjects.Values.ToList(), True)
        BehindTheCheck.Answer = Nothing
        Assert.Equal({0.0F, 2, 4, 6, 8}, Core.Session.Project.AllObjects.Where(Function(o) o.Name = "Truss").Select(Function(o) o.Position.Y - cube.Position.Y).OrderBy(Function(y) y))
        Core.CloseSession()
    End Sub

    <Fact>
    Public Sub TheFixtureTableSelectsEveryOtherFixtureFromTheSecond()
        Assert.True(Core.GUIActionControl.OpenRecentProject(BehindTheCheck.NewProjectFile()))
        Dim fixtures = Enumerable.Range(0, 6).Select(Function(i) ScreenTests.PatchedFixture(1 + 4 * i)).ToList()
        Dim table = Screen(Of frmScreen_FixtureManager)()
        TEvent.Raise_DoPatchWasChanged(Nothing)
        Fill(Of frmSelXfromY)(Sub(f)
                                  f.ilStartBy.Value = 2
                                  f.ilSelectCount.Value = 1
                                  f.ilNotSelectCount.Value = 1
                                  Click(f, "btnOK")
                              End Sub)
        BehindTheCheck.Invoke(table, "CustomSelectionToolStripMenuItem_Click", Nothing, EventArgs.Empty)
        BehindTheCheck.Answer = Nothing
        Dim selected = Core.Session.Project.SelectionManager.SelectedObjects.Values.ToList()
        Assert.Equal({fixtures(1), fixtures(3), fixtures(5)}, fixtures.Where(Function(x) selected.Contains(x)))
        Assert.Empty(BehindTheCheck.Dialogs)
        Core.CloseSession()
    End Sub

    <Fact>
    Public Sub TheFixtureTableExportsACsvWithTheChosenSeparator()
        Assert.True(Core.GUIActionControl.OpenRecentProject(BehindTheCheck.NewProjectFile()))
        ScreenTests.PatchedFixture(1).Name = "Spot A"
        ScreenTests.PatchedFixture(5).Name = "Spot B"
        Dim table = Screen(Of frmScreen_FixtureManager)()
        TEvent.Raise_DoPatchWasChanged(Nothing)
        Dim target As String = Path.Combine(Path.GetDirectoryName(BehindTheCheck.NewProjectFile().FullName), "fixtures.csv")
        BehindTheCheck.Answer = Function(f)
                                    If TypeOf f Is dlgExportFormat_CSV Then
                                        Dim csv = DirectCast(f, dlgExportFormat_CSV)
                                        csv.TextBox1.Text = "|"
                                        csv.RadioButton2.Checked = True
                                        Click(csv, "btnOK")
                                        Return True
                                    End If
                                    Return PickFile(f, target, "Save")
                                End Function
        BehindTheCheck.Invoke(table, "OnExportTableClicked", Nothing, EventArgs.Empty)
        BehindTheCheck.Answer = Nothing
        Dim lines = File.ReadAllLines(target)
        Assert.Contains(lines, Function(l) l.Contains("Spot A|"))
        Assert.Contains(lines, Function(l) l.Contains("Spot B|"))
        Assert.DoesNotContain(lines, Function(l) l.Contains(";"))
        Core.CloseSession()
    End Sub

    ''' <summary>File > Team > Manager: a member added under the name.</summary>
    Private Sub AddTeamMember(ByVal name As String)
        Fill(Of frmTeamManager)(Sub(f)
                                    f.txtName.Text = name
                                    Click(f, "btnAdd")
                                    Click(f, "btnClose")
                                End Sub)
        Core.GUIActionControl.ShowTeamManagerDialog()
    End Sub

    <Fact>
    Public Sub ANewTeamMemberCanLogIn()
        Assert.True(Core.GUIActionControl.OpenRecentProject(BehindTheCheck.NewProjectFile()))
        AddTeamMember("Anna")
        Dim anna = Core.Session.Project.AllChoreographer.Single(Function(c) c.Name = "Anna")
        Dim changed As Integer = 0
        Dim onChange As TEvent.AfterUserChangeEventHandler = Sub(s) changed += 1
        AddHandler TEvent.AfterUserChange, onChange
        Fill(Of frmTeamLogin)(Sub(f)
                                  f.ListBox1.SelectedItem = f.ListBox1.Items.Cast(Of Object)().Single(Function(m) DirectCast(m, TChoreographer).Name = "Anna")
                                  Click(f, "btnOK")
                              End Sub)
        Core.GUIActionControl.ShowTeamLoginDialog()
        RemoveHandler TEvent.AfterUserChange, onChange
        BehindTheCheck.Answer = Nothing
        Assert.Same(anna, Core.Session.Project.CurrentChoreographer)
        Assert.Equal(1, changed)
        Assert.Empty(BehindTheCheck.Dialogs)
        Core.CloseSession()
    End Sub

    <Fact>
    Public Sub ADeletedTeamMemberStaysGoneWhenTheProjectIsSavedAndOpened()
        Dim file = BehindTheCheck.NewProjectFile()
        Assert.True(Core.GUIActionControl.OpenRecentProject(file))
        AddTeamMember("Anna")
        SaveAndOpenAgain(file)
        ' Anna is deleted (answering Yes) and the project saved and opened again.
        BehindTheCheck.Answer = Function(f)
                                    If Not TypeOf f Is frmTeamManager Then Return PressText(f, "Yes")
                                    Dim manager = DirectCast(f, frmTeamManager)
                                    manager.ListBox1.SelectedItem = manager.ListBox1.Items.Cast(Of TChoreographer)().Single(Function(m) m.Name = "Anna")
                                    Click(f, "btnDelete")
                                    Click(f, "btnClose")
                                    Return True
                                End Function
        Core.GUIActionControl.ShowTeamManagerDialog()
        BehindTheCheck.Answer = Nothing
        Assert.True(Core.GUIActionControl.SaveProject())
        Assert.True(Core.GUIActionControl.OpenRecentProject(file))
        Assert.DoesNotContain(Core.Session.Project.AllChoreographer, Function(c) c.Name = "Anna")
        Assert.Empty(BehindTheCheck.Dialogs)
        Core.CloseSession()
    End Sub

    <Fact>
    Public Sub TheGradientEditorWritesTheStopsIntoTheEffect()
        Assert.True(Core.GUIActionControl.OpenRecentProject(BehindTheCheck.NewProjectFile()))
        Dim gradient As New V3D.TFXColorGardient With {.Name = "Sunset"}
        gradient.InitDefault()
        ' The programmer's effect page holds the gradient tool.
        Dim programmer = Screen(Of frmScreen_Programmer)()
        Dim tool = programmer.CtrFXContainer1.Controls.OfType(Of ctrFXGradientTool)().Single()
        tool.ColorView.Effect = gradient
        Fill(Of frmGradientEditor)(Sub(f)
                                       f.lbStops.SelectedIndex = 0
                                       Click(f, "btnAdd")
                                       f.nudPosition.Value = 0.25D
                                       Click(f, "btnOK")
                                   End Sub)
        BehindTheCheck.Invoke(tool, "btnFXEdit_Click", Nothing, EventArgs.Empty)
        BehindTheCheck.Answer = Nothing
        Assert.Equal({0, 0.25F, 1}, gradient.GetPositions())
        Assert.Equal({Color.Black.ToArgb(), Color.Black.ToArgb(), Color.White.ToArgb()}, gradient.GetColors.Select(Function(c) c.ToArgb()))
        Core.CloseSession()
    End Sub

    <Fact>
    Public Sub TheTrackerWindowAddsANumberedBatchOfSPNetTrackers()
        Assert.True(Core.GUIActionControl.OpenRecentProject(BehindTheCheck.NewProjectFile()))
        Using window As New dlgTracker()
            Fill(Of dlgAddSPNetTracker)(Sub(f)
                                            f.txtName.Text = "Dancer"
                                            f.nudID.Value = 10
                                            f.nudCount.Value = 3
                                            f.cbOutput.Checked = True
                                            Click(f, "btnOK")
                                        End Sub)
            BehindTheCheck.Invoke(window, "dlgAddSPNet_MenuItem_Click", Nothing, EventArgs.Empty)
            BehindTheCheck.Answer = Nothing
            Dim trackers = Core.Session.Project.Tracker.Cast(Of TSPNetPositionTracker)().ToList()
            Assert.Equal({"Dancer 1", "Dancer 2", "Dancer 3"}, trackers.Select(Function(t) t.Name))
            Assert.Equal({10, 11, 12}, trackers.Select(Function(t) t.ID))
            Assert.All(trackers, Sub(t) Assert.True(t.IsOutput))
            Dim list = BehindTheCheck.Find(Of DControls.GroupedListBox)(window, "GroupedListBox1")
            Assert.Equal({"Dancer 1", "Dancer 2", "Dancer 3"}, list.Items.Cast(Of DControls.TGroupedListBoxItem)().Select(Function(i) i.Text))
        End Using
        Assert.Empty(BehindTheCheck.Dialogs)
        Core.CloseSession()
    End Sub

    <Fact>
    Public Sub TheTrackerWindowAddsAnArteaTrackerWithItsID()
        Assert.True(Core.GUIActionControl.OpenRecentProject(BehindTheCheck.NewProjectFile()))
        Using window As New dlgTracker()
            Fill(Of dlgAddArteaTracker)(Sub(f)
                                            Assert.Equal("ARTEA Net Tracker 1", f.txtName.Text)
                                            f.txtName.Text = "Flyer"
                                            f.nudID.Value = 700
                                            Click(f, "btnOK")
                                        End Sub)
            BehindTheCheck.Invoke(window, "AddARTEATrackerToolStripMenuItem_Click", Nothing, EventArgs.Empty)
            BehindTheCheck.Answer = Nothing
        End Using
        Dim tracker = Assert.IsType(Of TArteaPositionTracker)(Core.Session.Project.Tracker.Single())
        Assert.Equal("Flyer", tracker.Name)
        Assert.Equal(700, tracker.ID)
        Assert.Empty(BehindTheCheck.Dialogs)
        Core.CloseSession()
    End Sub

    <Fact>
    Public Sub AnNdiSourceConnectsToTheNamedSource()
        Assert.True(Core.GUIActionControl.OpenRecentProject(BehindTheCheck.NewProjectFile()))
        Using window As New frmVideoSources
            Core.Session.Project.VideoSources.Add(New TNDISource With {.Name = "Camera"})
            BehindTheCheck.Invoke(window, "FillSources")
            Fill(Of dlgAddNDISource)(Sub(f)
                                         f.cbSources.Text = "STUDIO (Camera 1)"
                                         Click(f, "btnOK")
                                     End Sub)
            BehindTheCheck.Invoke(window, "btnSearch_Click", Nothing, EventArgs.Empty)
            BehindTheCheck.Answer = Nothing
            Assert.Equal("STUDIO (Camera 1)", BehindTheCheck.Find(Of Label)(window, "lbNDISourceName").Text)
        End Using
        Assert.Equal("STUDIO (Camera 1)", DirectCast(Core.Session.Project.VideoSources.Single(), TNDISource).SourceName)
        Assert.Empty(BehindTheCheck.Dialogs)
        Core.CloseSession()
    End Sub

    <Fact>
    Public Sub TheChannelSettingsTakeTheChosenProfileForTheChannel()
        Assert.True(Core.GUIActionControl.OpenRecentProject(BehindTheCheck.NewProjectFile()))
        Dim spots = {ScreenTests.PatchedFixture(1), ScreenTests.PatchedFixture(5)}
        For Each spot In spots
            spot.UpdateSubFixtures(Core.Session.Project)
        Next
        Dim soft As New TProfile With {.Name = "Soft"}
        Core.Session.Project.AllShowContentObjects.Add(New TProfile With {.Name = "Hard"})
        Core.Session.Project.AllShowContentObjects.Add(soft)
        Core.Session.Project.SelectionManager.Selection_Add(Nothing, spots.ToList(), False)
        Dim shown As String = Nothing
        BehindTheCheck.Answer = Function(f)
                                    If TypeOf f Is frmChooseProfile Then
                                        Dim choose = DirectCast(f, frmChooseProfile)
                                        choose.ListBox1.SelectedItem = soft
                                        Click(choose, "btnOK")
                                        Return True
                                    End If
                                    If Not TypeOf f Is frmChannelPatch Then Return False
                                    ' The channel settings stay open under the profile choice: answered once.
                                    If shown IsNot Nothing Then Return True
                                    shown = ""
                                    Dim channels = BehindTheCheck.Find(Of ListBox)(f, "ListBox1")
                                    If channels.Items.Count > 0 Then channels.SelectedIndex = 0
                                    Click(f, "btnGetProfile")
                                    shown = BehindTheCheck.Find(Of TextBox)(f, "txtProfileName").Text
                                    Click(f, "btnClose")
                                    Return True
                                End Function
        Core.GUIActionControl.ShowChannelSettings(Nothing)
        BehindTheCheck.Answer = Nothing
        Assert.Equal("Soft", shown)
        ' The first channel of both spots uses the profile, the others none.
        For Each spot In spots
            Dim channels = spot.PatchedMode.DataSources.Cast(Of TSource_DMX)().ToList()
            Assert.Same(soft, channels(0).Function.Profile)
            Assert.Equal(soft.GUID, channels(0).Function.ProfileGUID)
            Assert.Null(channels(1).Function.Profile)
        Next
        Assert.Empty(BehindTheCheck.Dialogs)
        Core.CloseSession()
    End Sub

    ''' <summary>Changes a setting in the settings window's grid as the grid does for the user.</summary>
    Private Shared Sub EditSetting(ByVal f As frmApplicationSettings, ByVal name As String, ByVal value As Object)
        Dim settings = f.PropertyGrid1.SelectedObject
        System.ComponentModel.TypeDescriptor.GetProperties(settings)(name).SetValue(settings, value)
        f.PropertyGrid1.Refresh()
    End Sub

    <Fact>
    Public Sub TheSettingsWindowKeepsAnEditOnOkAndDropsItOnCancel()
        Dim main As frmMain = BehindTheCheck.Start()
        Dim settings = Globals.GlobalSettings.setting_Globals
        Dim before As Integer = settings.MaxDMXUniverses
        Try
            Fill(Of frmApplicationSettings)(Sub(f)
                                                EditSetting(f, "MaxDMXUniverses", 32)
                                                Click(f, "btnOK")
                                            End Sub)
            BehindTheCheck.Invoke(main, "ApplicationSettingsToolStripMenuItem_Click", Nothing, EventArgs.Empty)
            settings.MaxDMXUniverses = 7
            Globals.GlobalSettings.Load()
            Assert.Equal(32, settings.MaxDMXUniverses)

            Fill(Of frmApplicationSettings)(Sub(f)
                                                EditSetting(f, "MaxDMXUniverses", 16)
                                                Click(f, "btnCancel")
                                            End Sub)
            BehindTheCheck.Invoke(main, "ApplicationSettingsToolStripMenuItem_Click", Nothing, EventArgs.Empty)
            BehindTheCheck.Answer = Nothing
            Assert.Equal(32, settings.MaxDMXUniverses)
            Assert.Empty(BehindTheCheck.Dialogs)
        Finally
            BehindTheCheck.Answer = Nothing
            settings.MaxDMXUniverses = before
            Globals.GlobalSettings.Save()
        End Try
    End Sub

    <Fact>
    Public Sub MissingShowContentIsListedAndTheUserChoosesWhetherToLoad()
        Assert.True(Core.GUIActionControl.OpenRecentProject(BehindTheCheck.NewProjectFile()))
        Core.Session.Project.ListOfMissingShowContentFiles.Add("Audio\Intro.wav")
        Dim listed As String() = Nothing
        Fill(Of dlgMissingShowContentFiles)(Sub(f)
                                                listed = f.ListBox1.Items.Cast(Of String)().ToArray()
                                                Click(f, "btnOK")
                                            End Sub)
        ' The load goes on after Continue, and stops after Abort.
        Assert.False(CBool(BehindTheCheck.Invoke(Core.Session, "DialogMissingShowContentFiles")))
        Assert.Equal({"Audio\Intro.wav"}, listed)
        Press(Of dlgMissingShowContentFiles)("btnCancel")
        Assert.True(CBool(BehindTheCheck.Invoke(Core.Session, "DialogMissingShowContentFiles")))
        BehindTheCheck.Answer = Nothing
        Assert.Empty(BehindTheCheck.Dialogs)
        Core.CloseSession()
    End Sub

    <Fact>
    Public Sub TheConditionsOfTheFirstFeatureGoToEverySelectedFeature()
        Dim first As New TFeature_RAW(New TSource_DMX) With {.Text = "Dimmer"}
        Dim second As New TFeature_RAW(New TSource_DMX) With {.Text = "Dimmer 2"}
        second.Conditions.Add(New TCondition)
        Using settings As New ctrSet_FeatureSettings
            settings.Current_Features = New List(Of TBaseFeature) From {first, second}
            ' The warning that the other features' conditions are overwritten: OK.
            BehindTheCheck.Answer = Function(f)
                                        Dim ok = f.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text = "OK")
                                        If ok Is Nothing Then Return False
                                        ok.PerformClick()
                                        Return True
                                    End Function
            DirectCast(BehindTheCheck.Find(Of ToolStrip)(settings, "ToolStrip1").Items("ToolStripButton2"), ToolStripButton).PerformClick()
            BehindTheCheck.Answer = Nothing
            ' The conditions window is not modal: the user edits it and closes it.
            Dim window = Application.OpenForms.OfType(Of dlgConditions)().Single()
            Click(window, "btnAddCondition")
            Click(window, "btnAddRange")
            window.nudMaximum.Value = 200
            window.nudMinimum.Value = 100
            Click(window, "btnClose")
        End Using
        Dim range = first.Conditions.Single().Ranges.Single()
        Assert.Equal({100.0F, 200.0F}, {range.Minimum, range.Maximum})
        Dim copied = second.Conditions.Single()
        Assert.Equal({100.0F, 200.0F}, {copied.Ranges.Single().Minimum, copied.Ranges.Single().Maximum})
        Assert.NotSame(first.Conditions(0), copied)
        Assert.Empty(BehindTheCheck.Dialogs)
    End Sub

    <Fact>
    Public Sub TheMultiPatchWindowShowsEachFixturesPatchAfterUpdate()
        Assert.True(Core.GUIActionControl.OpenRecentProject(BehindTheCheck.NewProjectFile()))
        ScreenTests.PatchedFixture(5).Name = "Spot A"
        Dim second = ScreenTests.PatchedFixture(21)
        second.Name = "Spot B"
        second.DMXLine = 2
        Dim rows As String() = Nothing
        Fill(Of frmManagedMultiPatch)(Sub(f)
                                          Click(f, "btnUpdate")
                                          rows = f.ListView1.Items.Cast(Of ListViewItem)().Select(Function(r) String.Join(" ", r.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(c) c.Text))).ToArray()
                                          Click(f, "btnClose")
                                      End Sub)
        Core.GUIActionControl.ShowMultiPatchManager(Nothing)
        BehindTheCheck.Answer = Nothing
        Assert.Equal({"Spot A 1 5 Yes", "Spot B 3 21 Yes"}, rows.OrderBy(Function(r) r))
        Assert.Empty(BehindTheCheck.Dialogs)
        Core.CloseSession()
    End Sub

    ''' <summary>The asset library window on the asset builders' database, showing a new category with one asset.</summary>
    Private Shared Function AssetLibraryWith(ByVal db As DBEngine, ByVal category As String, ByVal asset As String) As frmDatabaseManagement
        db.WriteCommand("DELETE FROM tblEditStates")
        Dim stateNew As String = Guid.NewGuid.ToString
        db.WriteCommand("INSERT INTO tblEditStates (GUID, EditStateName) VALUES ('" & stateNew & "', 'New'), ('" & Guid.NewGuid.ToString & "', 'Released')")
        Dim user As New TUser(Guid.NewGuid.ToString) With {.Username = "Builder", .Active = 1}
        DataBaseAction.SaveUser(db, user)
        Core.AssetBuilderUser = New AssetBuilderCertificate With {.GUID = user.GUID, .DB_ConnectionString = db.ConnectionString}
        DataBaseAction.CreateCategory(db, category, "", "Dialog tests")
        DataBaseAction.SaveAsset(db, New TDatabaseAsset(asset) With {.AssetName = "Spot", .CategoryGUID = category, .EditStateGUID = stateNew, .AssetTypeGUID = "x", .VisibleFor = CInt(AssetVisibleFor.vis_Realizer)})
        Dim window As New frmDatabaseManagement
        window.Show(BehindTheCheck.Start(), db)
        ShowCategory(window, category)
        Return window
    End Function

    Private Shared Sub ShowCategory(ByVal window As frmDatabaseManagement, ByVal category As String)
        Dim tree = BehindTheCheck.Find(Of TreeView)(window, "TreeView1")
        ' The user clicks the category in the tree, which shows its assets (the tree reports a
        ' click once it has its window).
        Dim handle = tree.Handle
        tree.SelectedNode = Nodes(tree.Nodes).First(Function(n) CStr(DirectCast(n.Tag, DataRow)("GUID")) = category)
        SelectFirstAsset(window)
    End Sub

    Private Shared Sub SelectFirstAsset(ByVal window As frmDatabaseManagement)
        Dim grid = BehindTheCheck.Find(Of DataGridView)(window, "DGV1")
        grid.ClearSelection()
        grid.Rows(0).Selected = True
    End Sub

    Private Shared Function Nodes(ByVal list As TreeNodeCollection) As IEnumerable(Of TreeNode)
        Return list.Cast(Of TreeNode)().SelectMany(Function(n) {n}.Concat(Nodes(n.Nodes)))
    End Function

    <Fact>
    Public Sub TheAssetLibrarySetsTheChosenVisibilityAndEditState()
        Dim db As New DBEngine With {.ConnectionString = "Server=localhost;Port=3306;User ID=assetlib;Password=assetlib;Database=assetlib"}
        Dim category As String = Guid.NewGuid.ToString
        Using window = AssetLibraryWith(db, category, Guid.NewGuid.ToString)
            Fill(Of dlgAssetVisibleFrom)(Sub(f)
                                             Assert.True(f.cbRealizzer.Checked)
                                             f.cbRealizzer.Checked = False
                                             f.cbShowTime.Checked = True
                                             Click(f, "btnOK")
                                         End Sub)
            BehindTheCheck.Invoke(window, "btnVisibility_Click", Nothing, EventArgs.Empty)
            SelectFirstAsset(window)
            Fill(Of frmTool_GetFromCombo)(Sub(f)
                                                f.ComboBox1.SelectedItem = "Released"
                                                Click(f, "btnOK")
                                            End Sub)
            BehindTheCheck.Invoke(window, "btnState_Click", Nothing, EventArgs.Empty)
            BehindTheCheck.Answer = Nothing
        End Using
        Dim row = DataBaseAction.ReadAssetTableFromCategory(db, category).Rows(0)
        Assert.Equal(CInt(AssetVisibleFor.vis_Show), CInt(row("VisibleFor")))
        Assert.Equal("Released", CStr(row("EditStateName")))
        Assert.Empty(BehindTheCheck.Dialogs)
    End Sub

    Private Shared Function StartPage() As frmProjectBrowser
        Dim main = BehindTheCheck.Start()
        Core.CloseSession()
        BehindTheCheck.Invoke(main, "InitBrowser")
        Return main.DockPanel1.Contents.OfType(Of frmProjectBrowser)().Single(Function(b) Not b.IsDisposed)
    End Function

    <Fact>
    Public Sub TheStartPagesNewButtonCreatesTheProjectInTheChosenFolder()
        Dim location As String = Path.GetDirectoryName(BehindTheCheck.NewProjectFile().FullName)
        Dim page = StartPage()
        Assert.False(page.DockHandler.IsHidden)
        Dim before As Boolean = Globals.GlobalSettings.setting_Globals.CreateProjectFolderOnFirstSave
        Globals.GlobalSettings.setting_Globals.CreateProjectFolderOnFirstSave = False
        Try
            Fill(Of frmNewProject)(Sub(f)
                                       BehindTheCheck.Find(Of TextBox)(f, "txtLocation").Text = location
                                       BehindTheCheck.Find(Of TextBox)(f, "txtName").Text = "Hall"
                                       Click(f, "btnOK")
                                   End Sub)
            BehindTheCheck.Invoke(page, "btnNewProject_Click", Nothing, EventArgs.Empty)
            BehindTheCheck.Answer = Nothing
        Finally
            Globals.GlobalSettings.setting_Globals.CreateProjectFolderOnFirstSave = before
        End Try
        Application.DoEvents()
        Assert.NotNull(Core.Session.Project)
        Assert.Equal("Hall.depence", Core.CurrentProjectFileTitle)
        Assert.True(Directory.Exists(Path.Combine(location, "Hall")))
        Assert.True(page.DockHandler.IsHidden)
        Assert.Empty(BehindTheCheck.Dialogs)
        Core.CloseSession()
    End Sub

    <Fact>
    Public Sub TheStartPagesOpenButtonOpensThePickedProject()
        Dim file = BehindTheCheck.NewProjectFile()
        Assert.True(Core.GUIActionControl.OpenRecentProject(file))
        Core.GUIAction3D.AddSceneObject(GetType(V3D.Objects.T3DCube), True, True).Name = "Podium"
        Assert.True(Core.GUIActionControl.SaveProject())
        Dim page = StartPage()
        BehindTheCheck.Answer = Function(f) PickFile(f, file.FullName, "Open")
        BehindTheCheck.Invoke(page, "btnOpenProject_Click", Nothing, EventArgs.Empty)
        BehindTheCheck.Answer = Nothing
        Assert.Contains(Core.Session.Project.AllObjects, Function(o) o.Name = "Podium")
        Application.DoEvents()
        Assert.True(page.DockHandler.IsHidden)
        Assert.Empty(BehindTheCheck.Dialogs)
        Core.CloseSession()
    End Sub

    <Fact>
    Public Sub AboutsCopyrightNotesNameTheComponents()
        Dim notes As String = Nothing
        BehindTheCheck.Answer = Function(f)
                                    If TypeOf f Is dlgCopyright Then
                                        notes = DirectCast(f, dlgCopyright).TextBox1.Text
                                        f.DialogResult = DialogResult.OK
                                        Return True
                                    End If
                                    If Not TypeOf f Is dlgAbout Then Return False
                                    ' The about box stays open under the notes: answered once.
                                    If notes IsNot Nothing Then Return True
                                    notes = ""
                                    BehindTheCheck.Invoke(f, "lbCopyrightNotes_Click", Nothing, EventArgs.Empty)
                                    f.DialogResult = DialogResult.OK
                                    Return True
                                End Function
        BehindTheCheck.Invoke(BehindTheCheck.Start(), "AboutToolStripMenuItem_Click", Nothing, EventArgs.Empty)
        BehindTheCheck.Answer = Nothing
        Assert.Contains("DockPanel Suite", notes)
        Assert.Contains("Json.NET", notes)
        Assert.Empty(BehindTheCheck.Dialogs)
    End Sub

    <Fact>
    Public Sub TheFixtureUpdateListsTheProjectsFixturesAndReportsTheChangedPatch()
        Assert.True(Core.GUIActionControl.OpenRecentProject(BehindTheCheck.NewProjectFile()))
        ScreenTests.PatchedFixture(1).Name = "Wash 1"
        ScreenTests.PatchedFixture(9).Name = "Wash 2"
        Dim listed As String() = Nothing
        Dim reported As Object = Nothing
        Dim changed As TEvent.DoPatchWasChangedEventHandler = Sub(sender) reported = sender
        AddHandler TEvent.DoPatchWasChanged, changed
        Try
            Fill(Of frmUpdateFixturesFromLibrary)(Sub(f)
                                                      listed = f.CheckedListBox1.CheckedItems.Cast(Of V3D.Objects.TFixture)().Select(Function(x) x.Name).ToArray()
                                                      Click(f, "btnUpdate")
                                                  End Sub)
            BehindTheCheck.Invoke(BehindTheCheck.Start(), "FixtureProjectUpdateToolStripMenuItem_Click", Nothing, EventArgs.Empty)
            BehindTheCheck.Answer = Nothing
        Finally
            RemoveHandler TEvent.DoPatchWasChanged, changed
        End Try
        Assert.Equal({"Wash 1", "Wash 2"}, listed.OrderBy(Function(n) n))
        Assert.IsType(Of frmUpdateFixturesFromLibrary)(reported)
        Assert.Empty(BehindTheCheck.Dialogs)
        Core.CloseSession()
    End Sub

    <Fact>
    Public Sub TheDmxOutputWindowDrawsABarAsHighAsTheChannelsValue()
        Dim main = BehindTheCheck.Start()
        DMX_Buffer.Write_DMXFromFixBuilder(0, 512 + 255, 255)
        DMX_Buffer.Write_DMXFromFixBuilder(0, 512 + 100, 128)
        Try
            BehindTheCheck.Invoke(main, "DMXChannelDebugToolStripMenuItem1_Click", Nothing, EventArgs.Empty)
            Using window = Application.OpenForms.OfType(Of frmGraphicDMXOut)().Single()
                window.nudUniverse.Value = 2
                Dim box = window.PictureBox1
                box.Dock = DockStyle.None
                box.Size = New Size(512, 100)
                Using picture As New Bitmap(512, 100)
                    box.DrawToBitmap(picture, New Rectangle(0, 0, 512, 100))
                    ' Channel 256 of universe 2 at full: a bar over the whole height; channel 101 at half.
                    Assert.Equal(Color.Orange.ToArgb(), picture.GetPixel(255, 1).ToArgb())
                    Assert.Equal(Color.Orange.ToArgb(), picture.GetPixel(100, 60).ToArgb())
                    Assert.NotEqual(Color.Orange.ToArgb(), picture.GetPixel(100, 40).ToArgb())
                    Assert.NotEqual(Color.Orange.ToArgb(), picture.GetPixel(300, 99).ToArgb())
                End Using
            End Using
        Finally
            DMX_Buffer.Write_DMXFromFixBuilder(0, 512 + 255, 0)
            DMX_Buffer.Write_DMXFromFixBuilder(0, 512 + 100, 0)
        End Try
    End Sub

    <Fact>
    Public Sub TheLedEditorEditsTheSelectedLight()
        Dim main = BehindTheCheck.Start()
        Assert.True(Core.GUIActionControl.OpenRecentProject(BehindTheCheck.NewProjectFile()))
        Dim light As V3D.Objects.TLight = Core.GUIAction3D.AddSceneObject(GetType(V3D.TOmniLight), True, True)
        light.Name = "Strip"
        Core.Session.Project.SelectionManager.Selection_Clear(Nothing, False)
        Core.Session.Project.SelectionManager.Selection_Add(Nothing, New List(Of V3D.Objects.TNullObject) From {light}, False)
        main.btnLEDEditor.PerformClick()
        Using editor = Application.OpenForms.OfType(Of frmLEDEditor)().Single()
            Assert.EndsWith(" - Strip", editor.Text)
            Dim grid = BehindTheCheck.Find(Of PropertyGrid)(editor, "PropertyGrid1")
            Assert.Same(light, grid.SelectedObject)
            System.ComponentModel.TypeDescriptor.GetProperties(grid.SelectedObject)("Enabled").SetValue(grid.SelectedObject, False)
            Assert.False(light.Enabled)
            Click(editor, "btnClose")
        End Using
        Assert.Empty(BehindTheCheck.Dialogs)
        Core.CloseSession()
    End Sub

    <Fact>
    Public Sub TheSpaceMouseWindowSaysNoneWasFound()
        BehindTheCheck.Invoke(BehindTheCheck.Start(), "DConnexionToolStripMenuItem_Click", Nothing, EventArgs.Empty)
        Using window = Application.OpenForms.OfType(Of dlgSpaceMouse)().Single()
            Assert.StartsWith("No 3Dconnexion SpaceMouse was found.", window.Label1.Text)
            Click(window, "btnClose")
            Assert.False(window.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub TheMidiMonitorOpensEmptyWithoutADevice()
        BehindTheCheck.Invoke(BehindTheCheck.Start(), "MIDIMonitorToolStripMenuItem_Click", Nothing, EventArgs.Empty)
        Using window = Application.OpenForms.OfType(Of frmTool_MidiMonitor)().Single()
            Assert.True(window.Visible)
            Application.DoEvents()
            Assert.Empty(window.lbMessages.Items)
            window.Close()
        End Using
    End Sub

    <Fact>
    Public Sub TheWaitingServiceShowsTheProgressWhileTheInterfaceIsBusyAndClosesIt()
        Rentelin.Shared.TCommand.CurrentProgress = "Loading textures"
        Rentelin.Shared.TCommand.CurrentProgressPercent = 40
        Dim dlg As dlgProgressDialog = Nothing
        WaitingService.Enabled = True
        Try
            ' The interface thread is busy: it runs no message loop for more than 2 s.
            Dim until = Now.AddSeconds(10)
            While dlg Is Nothing AndAlso Now < until
                Threading.Thread.Sleep(100)
                dlg = BehindTheCheck.OpenForms().OfType(Of dlgProgressDialog)().FirstOrDefault()
            End While
            Assert.NotNull(dlg)
            Assert.Equal("Loading textures", CStr(dlg.Invoke(New Func(Of String)(Function() dlg.Label1.Text))))
            Assert.Equal(40, CInt(dlg.Invoke(New Func(Of Integer)(Function() dlg.ProgressBar1.Value))))
            ' Once the interface answers again, the window goes.
            Assert.Equal("closed", WaitFor(Function() If(BehindTheCheck.OpenForms().OfType(Of dlgProgressDialog)().Any(), Nothing, "closed")))
        Finally
            WaitingService.Enabled = False
            Rentelin.Shared.TCommand.CurrentProgressPercent = -1
            Rentelin.Shared.TCommand.CurrentProgress = ""
        End Try
    End Sub

    ''' <summary>Runs the message loop until found gives something (up to 10 s); hands it back, or Nothing.</summary>
    Private Shared Function WaitFor(Of T As Class)(ByVal found As Func(Of T)) As T
        Dim until = Now.AddSeconds(10)
        While Now < until
            Dim result As T = Nothing
            Try
                result = found()
            Catch ex As InvalidOperationException
            End Try
            If result IsNot Nothing Then Return result
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Return Nothing
    End Function

    Private Shared Function AssetDatabase() As DBEngine
        Return New DBEngine With {.ConnectionString = "Server=localhost;Port=3306;User ID=assetlib;Password=assetlib;Database=assetlib"}
    End Function

    <Fact>
    Public Sub TheAssetEntryEditorSavesTheEditedEntry()
        Dim db = AssetDatabase()
        Dim asset As String = Guid.NewGuid.ToString
        Using window = AssetLibraryWith(db, Guid.NewGuid.ToString, asset)
            Fill(Of frmEditSingleAssetEntry)(Sub(f)
                                                 Assert.Equal("Spot", f.txtName.Text)
                                                 f.txtName.Text = "Profile Spot"
                                                 f.txtTags.Text = "beam;zoom"
                                                 f.nudPriority.Value = 3
                                                 f.cbState.SelectedItem = "Released"
                                                 Click(f, "btnOK")
                                             End Sub)
            BehindTheCheck.Invoke(window, "btnEditAsset_Click", Nothing, EventArgs.Empty)
            BehindTheCheck.Answer = Nothing
        End Using
        Dim saved = DataBaseAction.LoadAsset(db, asset)
        Assert.Equal("Profile Spot", saved.AssetName)
        Assert.Equal("beam;zoom", saved.TAGS)
        Assert.Equal(3, saved.PriorityLevel)
        Assert.Equal("Released", CStr(DataBaseAction.ReadAssetTableFromCategory(db, saved.CategoryGUID).Rows(0)("EditStateName")))
        Assert.Empty(BehindTheCheck.Dialogs)
    End Sub

    <Fact>
    Public Sub TheAssetHistoryListsTheAssetsEventsWithTheirUser()
        Dim db = AssetDatabase()
        Dim asset As String = Guid.NewGuid.ToString
        Dim rows As String() = Nothing
        Using window = AssetLibraryWith(db, Guid.NewGuid.ToString, asset)
            DataBaseAction.AddHistoryEntry(db, asset, New THistoryEvent With {.GUID = Guid.NewGuid.ToString, .EventDate = Date.Now, .UserItent = Core.AssetBuilderUser.GUID, .LibraryGUID = asset, .EventType = HistoryEventType.pEdited, .Description = "New gobo wheel"})
            Fill(Of frmAssetHistory)(Sub(f)
                                         rows = f.dgvHistory.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) String.Join(" ", {1, 2, 3}.Select(Function(i) Convert.ToString(r.Cells(i).Value)))).ToArray()
                                         Click(f, "btnClose")
                                     End Sub)
            BehindTheCheck.Invoke(window, "btnHistory_Click", Nothing, EventArgs.Empty)
            BehindTheCheck.Answer = Nothing
        End Using
        Assert.Equal({"Edited Builder New gobo wheel"}, rows)
        Assert.Empty(BehindTheCheck.Dialogs)
    End Sub

    <Fact>
    Public Sub TheCategoryLevelGoesToTheCategory()
        Dim db = AssetDatabase()
        Dim category As String = Guid.NewGuid.ToString
        Using window = AssetLibraryWith(db, category, Guid.NewGuid.ToString)
            Fill(Of dlgCategoryLevel)(Sub(f)
                                          f.cbModules.SelectedItem = Globals.Modules.Terrains
                                          Click(f, "btnOK")
                                      End Sub)
            BehindTheCheck.Invoke(window, "SetCategoryLevelRecursive_Click", Nothing, EventArgs.Empty)
            BehindTheCheck.Answer = Nothing
        End Using
        Assert.Equal(CInt(Globals.Modules.Terrains), DataBaseAction.GetCategoryLevel(db, category))
        Assert.Empty(BehindTheCheck.Dialogs)
    End Sub

    <Fact>
    Public Sub TheCarallonImportAsksAgainWhenTheFixtureFolderIsMissing()
        Dim db = AssetDatabase()
        Dim missing As String = Path.Combine(Path.GetDirectoryName(BehindTheCheck.NewProjectFile().FullName), "NoFixtures")
        Dim asked As Integer = 0
        Dim warned As Boolean = False
        Dim prefilled As String = Nothing
        Using window = AssetLibraryWith(db, Guid.NewGuid.ToString, Guid.NewGuid.ToString)
            BehindTheCheck.Answer = Function(f)
                                        If TypeOf f Is frmInputCarallonPathes Then
                                            Dim paths = DirectCast(f, frmInputCarallonPathes)
                                            asked += 1
                                            If asked = 1 Then
                                                paths.txtPathAllFixtures.Text = missing
                                                paths.txtFileManufacturer.Text = missing & ".xml"
                                                Click(paths, "btnOK")
                                            Else
                                                prefilled = paths.txtPathAllFixtures.Text
                                                Click(paths, "btnCancel")
                                            End If
                                            Return True
                                        End If
                                        ' The message that the folder was not found.
                                        warned = asked = 1
                                        f.DialogResult = DialogResult.OK
                                        Return True
                                    End Function
            BehindTheCheck.Invoke(window, "btnImportCarFiles_Click", Nothing, EventArgs.Empty)
            BehindTheCheck.Answer = Nothing
        End Using
        Assert.Equal(2, asked)
        Assert.True(warned)
        Assert.Equal(missing, prefilled)
        Assert.Empty(BehindTheCheck.Dialogs)
    End Sub

    ''' <summary>An object whose texture row uses the property grid's image editor, as the engine's materials do.</summary>
    Public Class TexturedThing
        <Globals.UseTextureEditor>
        Public Property Texture As String = ""
    End Class

    <Fact>
    Public Sub TheImageRowsEditorTurnsAndMirrorsTheImageIntoANewFile()
        Assert.True(Core.GUIActionControl.OpenRecentProject(BehindTheCheck.NewProjectFile()))
        Dim source As String = Path.Combine(Path.GetDirectoryName(BehindTheCheck.NewProjectFile().FullName), "logo.png")
        Using picture As New Bitmap(40, 20)
            picture.SetPixel(0, 0, Color.Red)
            picture.Save(source, Imaging.ImageFormat.Png)
        End Using
        Dim thing As New TexturedThing With {.Texture = source}
        Using host As New Form, grid As New SNPropertyGrid With {.Dock = DockStyle.Fill}
            host.Controls.Add(grid)
            host.Show()
            grid.Grid.SelectedObject = thing
            BehindTheCheck.Answer = Function(f)
                                        If TypeOf f Is dlgImageEditor Then
                                            Click(f, "btnRotateRight")
                                            Click(f, "btnFlipVertical")
                                            Click(f, "btnOK")
                                            Return True
                                        End If
                                        Return PickFile(f, source, "Open")
                                    End Function
            OpenRow(grid, "Texture", 2)
            BehindTheCheck.Answer = Nothing
        End Using
        Assert.NotEqual(source, thing.Texture)
        Using edited As New Bitmap(thing.Texture), original As New Bitmap(source)
            ' Turned right, the top left corner goes to the top right; mirrored upside down, to the bottom right.
            Assert.Equal(New Size(20, 40), edited.Size)
            Assert.Equal(Color.Red.ToArgb(), edited.GetPixel(19, 39).ToArgb())
            Assert.Equal(Color.Red.ToArgb(), original.GetPixel(0, 0).ToArgb())
        End Using
        Assert.Empty(BehindTheCheck.Dialogs)
        Core.CloseSession()
    End Sub

    ''' <summary>An object with a row that points at an object of the first fixture's scene graph.</summary>
    Public Class AttachedThing
        <Globals.UseSceneGraphObjectEditor>
        Public Property Target As Object
    End Class

    <Fact>
    Public Sub TheSceneGraphRowTakesTheChildPickedBelowTheFirstFixture()
        Assert.True(Core.GUIActionControl.OpenRecentProject(BehindTheCheck.NewProjectFile()))
        Dim fixture = ScreenTests.PatchedFixture(1)
        Dim head As New V3D.Objects.TNullObject With {.Name = "Head", .ParentObject = fixture}
        Dim lens As New V3D.Objects.TNullObject With {.Name = "Lens", .ParentObject = head}
        Dim thing As New AttachedThing
        Using host As New Form, grid As New SNPropertyGrid With {.Dock = DockStyle.Fill}
            host.Controls.Add(grid)
            host.Show()
            grid.Grid.SelectedObject = thing
            Dim listed As String() = Nothing
            BehindTheCheck.Answer = Function(f)
                                        If Not TypeOf f Is dlgFixtureChildSelector Then Return False
                                        Dim tree = BehindTheCheck.Find(Of TreeView)(f, "TreeView1")
                                        listed = {tree.Nodes(0).Text, tree.Nodes(0).Nodes(0).Text}
                                        tree.SelectedNode = tree.Nodes(0).Nodes(0)
                                        Click(f, "btnOK")
                                        Return True
                                    End Function
            OpenRow(grid, "Target", 0)
            Assert.Equal({"Head", "Lens"}, listed)
            Assert.Same(lens, thing.Target)
            ' The second button clears the row.
            OpenRow(grid, "Target", 1)
            BehindTheCheck.Answer = Nothing
        End Using
        Assert.Null(thing.Target)
        Assert.Empty(BehindTheCheck.Dialogs)
        Core.CloseSession()
    End Sub

    <Fact>
    Public Sub TheMaterialsDMXMatrixRowOpensItsMatrixInAnEditorAndFreesIt()
        Assert.True(Core.GUIActionControl.OpenRecentProject(BehindTheCheck.NewProjectFile()))
        Dim window = Screen(Of frmScreen_ObjectSettings)()
        Dim cube = DirectCast(Core.GUIAction3D.AddSceneObject(GetType(V3D.Objects.T3DCube), True, True), V3D.Objects.T3DCube)
        Dim material As New TPBRMaterial
        cube.Material = material
        window.Show()
        Try
            SelectOnly(cube)
            ' The user turns to the material page.
            Dim pages = BehindTheCheck.Find(Of DControls.SNButtonGroup)(window, "buttonGroup")
            BehindTheCheck.Invoke(pages, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, pages.Width * 3 \ 4, 2, 0))
            Dim grid = window.Controls.Find("SnPropertyGrid1", True).Cast(Of SNPropertyGrid)().Single()
            OpenRow(grid, "DMXMatrix", 1)
            Dim editor = Application.OpenForms.OfType(Of dlgObjectPropertyEditor)().Single()
            Assert.Equal("DMX Matrix Texture", editor.Text)
            Assert.NotNull(material.DMXMatrix)
            Assert.Same(material.DMXMatrix, BehindTheCheck.Find(Of PropertyGrid)(editor, "PropertyGrid1").SelectedObject)
            Click(editor, "btnClose")
            Assert.Empty(Application.OpenForms.OfType(Of dlgObjectPropertyEditor)())
            ' The first button frees the matrix.
            OpenRow(grid, "DMXMatrix", 0)
            Assert.Null(material.DMXMatrix)
        Finally
            window.Hide()
        End Try
        Assert.Empty(BehindTheCheck.Dialogs)
        Core.CloseSession()
    End Sub

    <Fact>
    Public Sub APaletteFolderStoresTheParameterTypeChosenForItAndNothingElseIsConfigured()
        Dim folder As New TPaletteButtonFolder With {.Name = "Colours"}
        Dim offered As Object() = Nothing
        BehindTheCheck.Answer = Function(f)
                                    If Not TypeOf f Is frmConfigPaletteType Then Return False
                                    Dim box = BehindTheCheck.Find(Of ComboBox)(f, "cbType")
                                    offered = box.Items.Cast(Of Object)().ToArray()
                                    ' OK with nothing chosen leaves the form open.
                                    Click(f, "btnOK")
                                    box.SelectedItem = Globals.PARAMETER_TYPES.POSITION_FEATURES
                                    Click(f, "btnOK")
                                    Return True
                                End Function
        Assert.Equal(DialogResult.OK, New frmConfigPaletteType().ShowDialog(Nothing, folder))
        ' A choreographer, the tree's top level, is no palette folder: nothing is shown.
        Assert.Equal(DialogResult.Cancel, New frmConfigPaletteType().ShowDialog(Nothing, New TChoreographer))
        BehindTheCheck.Answer = Nothing
        Assert.Contains(CObj(Globals.PARAMETER_TYPES.Color), offered)
        Assert.Equal(Globals.PARAMETER_TYPES.POSITION_FEATURES, folder.AllowStoreParameterType)
        Assert.Empty(BehindTheCheck.Dialogs)
    End Sub

    <Fact>
    Public Sub AnUploadedAssetIsCheckedOutAgainAndItsEditIsDescribedInItsHistory()
        Dim db = AssetDatabase()
        Dim main = BehindTheCheck.Start()
        Dim category As String = Guid.NewGuid.ToString, asset As String = Guid.NewGuid.ToString
        AssetLibraryWith(db, category, asset).Close()
        db.WriteCommand("DELETE FROM tblAccess")
        db.WriteCommand("INSERT INTO tblAccess (Server, Username, Password) VALUES ('ftp.example', 'assetuser', 'assetpass')")
        ' The asset builder signed in to this library, and the library started a new fixture for the asset.
        Globals.TGlobal.IsFixtureBuilder = True
        main.Database = db
        ' Each message is answered OK; the builder's test room also says that the engine's panorama map is not here.
        Dim messages As New List(Of String)
        BehindTheCheck.Answer = Function(f) Note(messages, f)
        main.NewAsset(PackageType.pFixture, DataBaseAction.LoadAsset(db, asset))
        BehindTheCheck.Invoke(main, "UploadCloseAssetToolStripMenuItem_Click", Nothing, EventArgs.Empty)
        Assert.Contains("Upload Success", messages)
        Assert.NotEqual("", DataBaseAction.LoadAsset(db, asset).Filename)

        ' The library opened again; the user checks the asset out, edits and uploads it.
        Dim window = Application.OpenForms.OfType(Of frmDatabaseManagement)().Single()
        ShowCategory(window, category)
        BehindTheCheck.Invoke(window, "btnLoad_Click", Nothing, EventArgs.Empty)
        Assert.Equal(frmMain.CurrentScreen.BuilderMode, main.CurrentScreenMode)
        Assert.Equal(asset, Core.Session.CurrentAsset.LibraryGUID)
        BehindTheCheck.Answer = Function(f)
                                    If Not TypeOf f Is dlgAddAssetHistory Then Return Note(messages, f)
                                    ' OK without a description does nothing.
                                    Click(f, "btnOK")
                                    BehindTheCheck.Find(Of TextBox)(f, "txtDescription").Text = "Rougher surface"
                                    Click(f, "btnOK")
                                    Return True
                                End Function
        BehindTheCheck.Invoke(main, "UploadCloseAssetToolStripMenuItem_Click", Nothing, EventArgs.Empty)
        BehindTheCheck.Answer = Nothing
        Globals.TGlobal.IsFixtureBuilder = False
        Application.OpenForms.OfType(Of frmDatabaseManagement)().Single().Close()
        Assert.Equal(2, messages.Where(Function(m) m = "Upload Success").Count)
        Dim history = DataBaseAction.ReadHistoryTableFromAsset(db, asset).Rows.Cast(Of DataRow)()
        Assert.Equal({"Initial Creation", "Rougher surface"}, history.Select(Function(r) CStr(r("Description"))).OrderBy(Function(d) d).ToArray())
        Assert.Empty(BehindTheCheck.Dialogs)
    End Sub

    Private Shared Function Note(ByVal messages As List(Of String), ByVal f As Form) As Boolean
        messages.Add(f.Text)
        Return CloseIt(f)
    End Function

    <Fact>
    Public Sub TheScreenshotWindowSavesAPictureOfTheViewUnderThePointer()
        Dim target As String = Path.Combine(Path.GetDirectoryName(BehindTheCheck.NewProjectFile().FullName), "view.png")
        Assert.True(Core.GUIActionControl.OpenRecentProject(BehindTheCheck.NewProjectFile()))
        BehindTheCheck.Invoke(RenderView(), "RenderPanel_MouseEnter", Nothing, EventArgs.Empty)
        ' Opened as SaveScreenShot opens it behind the Terrains module check.
        Using dlg As New dlgScreenshot
            dlg.Show(Core.MainForm)
            BehindTheCheck.Find(Of TextBox)(dlg, "txtFile").Text = target
            Click(dlg, "btnSave")
        End Using
        Assert.True(File.Exists(target))
        Assert.Empty(BehindTheCheck.Dialogs)
        Core.CloseSession()
    End Sub

    Private Shared Function CloseIt(ByVal f As Form) As Boolean
        f.DialogResult = DialogResult.OK
        Return True
    End Function

    <Fact>
    Public Sub AStaticVirtualMastersSettingsShowItsValueAndKeepIt()
        Dim master As New TVirtualMaster With {.MasterType = TVirtualMaster.VIRTUALMASTERTYPES.STATIC_VALUE, .StaticValue = 0.2F}
        Dim shown As Decimal = -1
        BehindTheCheck.Answer = Function(f)
                                    If Not TypeOf f Is dlgConfigVirtualMaster Then Return False
                                    shown = BehindTheCheck.Find(Of NumericUpDown)(f, "NumericUpDown1").Value
                                    Return CloseIt(f)
                                End Function
        Using dlg As New dlgConfigVirtualMaster
            dlg.ShowDialog(Nothing, master)
        End Using
        BehindTheCheck.Answer = Nothing
        ' 0.2 of the full 255 is 51.
        Assert.Equal(51.0, CDbl(shown), 3)
        Assert.Equal(0.2F, master.StaticValue, 3)
    End Sub

End Class
