' Menu, ribbon and button handlers of the main form, which pass edit, tool, VR and add-object
' commands to GUIAction3D and run the project and asset session lifecycle. Each place that closes
' a session does it in one order: Core.CloseSession, then CreateSessionObject to install an empty
' TSession, then MenueEnabled(False). The fixture and material builders share one setup path:
' clear CurrentProjectPath, point m_LatestOutputPath at the temp folder, set the screen mode, open
' a session on project.depence there, then build the asset, its test scene, the bar panels and
' reset undo. The preview models, CurrentMaterial and m_HumanTest are form state that the setup
' writes and later handlers such as MaterialBuilderChangeCurrentMatrial and btnTestHuman_Click
' read.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports Globals
Imports SlimDX
Imports Rentelin.V3D
Imports Rentelin.V3D.Shell
Imports Rentelin.UI.Docking
Imports System.IO
Imports Rentelin.Shared.UndoRedo
Imports Rentelin.Shared

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub btnUngroup_ItemClick(sender As Object, e As ItemClickEventArgs)
        ' Works on the first selected object only, so at least one object must be selected; the
        ' menu version below is enabled only when that object is a group.
        GUIAction3D.UnGroupObjects(Session.Project.SelectionManager.SelectedObjects.Values(0))
    End Sub

    Private Sub btn_F_Setup_ItemClick(sender As Object, e As ItemClickEventArgs)
    End Sub

    Private Sub btn_VR_start_ItemClick(sender As Object, e As ItemClickEventArgs)
        Session.V3DEngine.Init_VR()
    End Sub

    Private Sub btn_VR_Stop_ItemClick(sender As Object, e As ItemClickEventArgs)
        Session.V3DEngine.ShutDown_VR()
    End Sub

    Private Sub btn_VR_Settings_ItemClick(sender As Object, e As ItemClickEventArgs)
        Dim l_param As New List(Of Object)
        ' The VR view object itself is handed to the settings display, so edits there act on the
        ' live VR view.
        l_param.Add(Session.V3DEngine.VREngine.View)
        TEvent.Raise_DisplayExternalObjectInSettings(Me, l_param.ToArray, True)
    End Sub

    Private Sub btn_VR_Settings_r_ItemClick(sender As Object, e As ItemClickEventArgs)
        Dim l_param As New List(Of Object)
        ' Same as the handler above, but passes the view's render path instead of the view.
        l_param.Add(Session.V3DEngine.VREngine.View.RenderPath)
        TEvent.Raise_DisplayExternalObjectInSettings(Me, l_param.ToArray, True)
    End Sub

    Private Sub btnImport3DModel_ItemClick(sender As Object, e As ItemClickEventArgs)
        GUIAction3D.Import3DModellFromFile(True, True)
    End Sub

    Private Sub btnAdd3DCube_ItemClick(sender As Object, e As ItemClickEventArgs)
        ' Each add button passes a type, not an instance, and GUIAction3D.AddSceneObject creates
        ' the object; the two True flags are the same for every primitive and truss type below.
        GUIAction3D.AddSceneObject(GetType(T3DCube), True, True)
    End Sub

    Private Sub btnAddSphere_ItemClick(sender As Object, e As ItemClickEventArgs)
        GUIAction3D.AddSceneObject(GetType(T3DSphere), True, True)
    End Sub

    Private Sub btnAddPlane_ItemClick(sender As Object, e As ItemClickEventArgs)
        GUIAction3D.AddSceneObject(GetType(T3DPlane), True, True)
    End Sub

    Private Sub btnAddDisc_ItemClick(sender As Object, e As ItemClickEventArgs)
        GUIAction3D.AddSceneObject(GetType(T3DDisc), True, True)
    End Sub

    Private Sub btnAddCyllinder_ItemClick(sender As Object, e As ItemClickEventArgs)
        GUIAction3D.AddSceneObject(GetType(T3DCylinder), True, True)
    End Sub
    Private Sub btnAddTrussSteight_ItemClick(sender As Object, e As ItemClickEventArgs)
        GUIAction3D.AddSceneObject(GetType(TTrussStreight), True, True)
    End Sub

    Private Sub btnAddTrussCircle70_ItemClick(sender As Object, e As ItemClickEventArgs)
        GUIAction3D.AddSceneObject(GetType(TTrussCircle), True, True)
    End Sub

    Private Sub btnAddTrussANgle_ItemClick(sender As Object, e As ItemClickEventArgs)
        GUIAction3D.AddSceneObject(GetType(TTrussAngle), True, True)
    End Sub

    Private Sub btnAddTrussCorner_ItemClick(sender As Object, e As ItemClickEventArgs)
        GUIAction3D.AddSceneObject(GetType(TTrussCorner), True, True)
    End Sub

    Private Sub btnAddLayher_ItemClick(sender As Object, e As ItemClickEventArgs)
        GUIAction3D.AddSceneObject(GetType(TTrussLayher), True, True)
    End Sub

    Private Sub btnArrangeObjects_ItemClick(sender As Object, e As ItemClickEventArgs)
        GUIAction3D.ArrangeSelectedObjects()
    End Sub

    Private Sub btnProjectSettigns_ItemClick(sender As Object, e As ItemClickEventArgs)
        ' The engine's current render settings are shown directly, so changes apply to the running
        ' engine rather than to a copy.
        TEvent.Raise_DisplayExternalObjectInSettings(Me, New Object() {Session.V3DEngine.CurrentRenderSettings}, True)
    End Sub

    Private Sub SetWaitDirectory()
        ' The builders open their session file in this folder, so it must be set before
        ' Core.OpenSession is called.
        m_LatestOutputPath = Folders.Path_Temp_V3D.FullName
    End Sub

    ''' <summary>
    ''' After a project is closed, an empty session, with its engine and no project, replaces it.
    ''' </summary>
    Private Sub CreateSessionObject()
        Core.Session = New TSession
    End Sub

    ''' <summary>
    ''' Marks the active tool in the Tools menu by checking each menu item whose Tag equals the new
    ''' tool type and unchecking all others; separators and other non-menu entries are skipped.
    ''' oTool is not used for the match.
    ''' </summary>
    Private Sub ToolSelected(oTool As Object, newTooltype As TToolType)
        For Each l_item In ToolsToolStripMenuItem.DropDownItems
            If TypeOf l_item Is System.Windows.Forms.ToolStripMenuItem Then
                Dim l_ToolItem = CType(l_item, System.Windows.Forms.ToolStripMenuItem)
                If l_ToolItem.Tag = newTooltype Then
                    l_ToolItem.Checked = True
                Else
                    l_ToolItem.Checked = False
                End If
            End If
        Next
    End Sub

    Private Sub EditToolStripMenuItem_DropDownOpening(sender As Object, e As EventArgs) Handles EditToolStripMenuItem.DropDownOpening
        ' Texts are rebuilt every time the menu opens, so they always name the next undo or redo
        ' step; with no session the items keep their previous state.
        If Not (Session Is Nothing) Then
            UndoToolStripMenuItem.Enabled = UndoManager.UndoButtonEnabled
            If UndoToolStripMenuItem.Enabled Then
                ' For example, with a pending step whose text is "Move" the item reads "Undo
                ' Move".
                UndoToolStripMenuItem.Text = "Undo " + UndoManager.NextUndoActionText
            Else
                UndoToolStripMenuItem.Text = "Undo"
            End If
            RedoToolStripMenuItem.Enabled = UndoManager.RedoButtonEnabled
            If RedoToolStripMenuItem.Enabled Then
                RedoToolStripMenuItem.Text = "Redo " + UndoManager.NextRedoActionText
            Else
                RedoToolStripMenuItem.Text = "Redo"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Refreshes selection-dependent menu items: Delete and Duplicate need at least one selected
    ''' object, Arrange and Group need at least two. With three selected, all four are enabled and
    ''' Ungroup is disabled.
    ''' </summary>
    Private Sub m_V3DEngine_SelectionChanged(sender As Object)
        DeleteToolStripMenuItem.Enabled = Session.Project.SelectionManager.SelectedObjects.Count > 0
        DuplicateToolStripMenuItem.Enabled = Session.Project.SelectionManager.SelectedObjects.Count > 0
        ArrangeObjectsToolStripMenuItem.Enabled = Session.Project.SelectionManager.SelectedObjects.Count > 1
        GroupSelectedToolStripMenuItem.Enabled = Session.Project.SelectionManager.SelectedObjects.Count > 1
        Dim l_IsGroup As Boolean = False
        ' Ungroup is allowed only for a single selected object whose exact runtime type is
        ' TNullObject and that has children; the GetType comparison means subclasses of
        ' TNullObject never count as groups.
        If (Session.Project.SelectionManager.SelectedObjects.Count = 1) AndAlso (Session.Project.SelectionManager.SelectedObjects.Values(0).GetType = GetType(TNullObject)) Then
            If Session.Project.SelectionManager.SelectedObjects.Values(0).Childs.Count > 0 Then
                l_IsGroup = True
            End If
        End If
        ' In the fixture builder, selecting a fixture with a patched mode makes each of its data
        ' sources refresh its visible feature list; only the first selected object is checked.
        If (TGlobal.IsFixtureBuilder) AndAlso (Session.Project.SelectionManager.SelectedObjects.Count > 0) Then
            If TypeOf Session.Project.SelectionManager.SelectedObjects.Values.First Is TFixture Then
                Dim l_Fix As TFixture = Session.Project.SelectionManager.SelectedObjects.Values.First
                If Not l_Fix.PatchedMode Is Nothing Then
                    For Each l_Src In l_Fix.PatchedMode.DataSources
                        l_Src.UpdateVisibleFeatureList()
                    Next
                End If
            End If
        End If


        ' Set last, after both checks above, from the flag computed for the single-object case.
        UngroupSelectedToolStripMenuItem.Enabled = l_IsGroup

    End Sub

    Private Sub MoveToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MoveToolStripMenuItem.Click
        GUIAction3D.SelectPivot_Move()
    End Sub

    Private Sub RotateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RotateToolStripMenuItem.Click
        GUIAction3D.SelectPivot_Rotate()
    End Sub

    Private Sub ScaleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ScaleToolStripMenuItem.Click
        GUIAction3D.SelectPivot_Scale()
    End Sub

    Private Sub TerrainSurfaceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TerrainSurfaceToolStripMenuItem.Click
        GUIAction3D.SelectTerrainTool()
    End Sub

    Private Sub TerrainPainterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TerrainPainterToolStripMenuItem.Click
        GUIAction3D.SelectTerrainPainterTool()
    End Sub

    Private Sub TerrainPlaceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TerrainPlaceToolStripMenuItem.Click
        GUIAction3D.SelectTerrainMeshPainter()
    End Sub

    Private Sub SplineToolToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SplineToolToolStripMenuItem.Click
        GUIAction3D.SelectSplineTool()
    End Sub

    Private Sub DrawCircleSplineToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DrawCircleSplineToolStripMenuItem.Click
        GUIAction3D.PlaceCircle()
    End Sub

    Private Sub DrawRectangleSplineToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DrawRectangleSplineToolStripMenuItem.Click
        GUIAction3D.PlaceRectangle()
    End Sub

    Private Sub DrawStarSplineToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DrawStarSplineToolStripMenuItem.Click
        GUIAction3D.PlaceStar()
    End Sub

    Private Sub FormularSplineToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FormularSplineToolStripMenuItem.Click
        GUIAction3D.PlaceFormulaSpline()
    End Sub

    Private Sub HotTrackToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HotTrackToolStripMenuItem.Click
        GUIAction3D.HotTrackTool()
    End Sub

    Private Sub ArrangeObjectsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ArrangeObjectsToolStripMenuItem.Click
        GUIAction3D.ArrangeSelectedObjects()
    End Sub

    Private Sub UndoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UndoToolStripMenuItem.Click
        GUIAction3D.DoUndo()
    End Sub

    Private Sub RedoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RedoToolStripMenuItem.Click
        GUIAction3D.DoRedo()
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteToolStripMenuItem.Click
        GUIAction3D.DeleteSelectedNullObjects(True, True, True)
    End Sub

    Private Sub DuplicateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DuplicateToolStripMenuItem.Click
        ' The whole current selection is passed as a list, so duplicating works on several objects
        ' at once.
        GUIAction3D.DuplicateObject(Session.Project.SelectionManager.SelectedObjects.Values.ToList, True)
    End Sub

    Private Sub GroupSelectedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GroupSelectedToolStripMenuItem.Click
        GUIAction3D.GroupObjects(Session.Project.SelectionManager.SelectedObjects.Values.ToList)
    End Sub

    Private Sub UngroupSelectedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UngroupSelectedToolStripMenuItem.Click
        ' Like btnUngroup_ItemClick, takes the first selected object; the SelectionChanged handler
        ' keeps this item enabled only for a single group.
        GUIAction3D.UnGroupObjects(Session.Project.SelectionManager.SelectedObjects.Values(0))
    End Sub

    Private Sub AutoConnectDependenciesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AutoConnectDependenciesToolStripMenuItem.Click
        GUIAction3D.AutoconnectFixtures()
    End Sub

    Private Sub DisconnectDependenciesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DisconnectDependenciesToolStripMenuItem.Click
        GUIAction3D.DisconnectSelectedFixtures()
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveAsToolStripMenuItem.Click
        GUIActionControl.SaveProjectAs()
        ' The caption is refreshed after Save As, since the project path may have changed.
        SetCaption()
    End Sub

    Private Sub SaveToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveToolStripMenuItem.Click

        ' In the fixture builder, Save saves the asset instead of a project and skips the project
        ' save path.
        If TGlobal.IsFixtureBuilder Then
            SaveAssetToolStripMenuItem_Click(sender, e)
            Exit Sub
        End If

        ' SaveProject returns whether the save went through; only then is Save As enabled and the
        ' caption updated.
        If GUIActionControl.SaveProject Then
            SaveAsToolStripMenuItem.Enabled = True
            ' The first save of a new project names it after the folder the user picked.
            SetCaption()
        End If
    End Sub

    Private Sub NewProjectToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NewProjectToolStripMenuItem.Click
        ' An open session must be closed, with the user's consent, before a new project starts;
        ' answering No leaves everything untouched.
        If Not Session Is Nothing Then
            If TLanguage.ShowMessage(MSG_DO_YOU_WANT_TO_CLOSE_PROJECT, MSG_CLOSE_PROJECT, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                ' Construction mode is set before the session is closed and replaced by an empty
                ' one.
                Me.CurrentScreenMode = CurrentScreen.ConstructionMode

                Core.CloseSession()
                CreateSessionObject()
                MenueEnabled(False)
            Else
                Exit Sub
            End If
        End If

        ' If creating the new project fails or is cancelled, the browser is shown again.
        If Not GUIActionControl.NewProject Then
            InitBrowser()
        End If
    End Sub

    Private Sub OpenProjectToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenProjectToolStripMenuItem.Click

        ' Same close confirmation and teardown sequence as for a new project.
        If Not Session Is Nothing Then
            If TLanguage.ShowMessage(MSG_DO_YOU_WANT_TO_CLOSE_PROJECT, MSG_CLOSE_PROJECT, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                Me.CurrentScreenMode = CurrentScreen.ConstructionMode
                Core.CloseSession()
                CreateSessionObject()
                MenueEnabled(False)
            Else
                Exit Sub
            End If
        End If

        ' If opening fails or the dialog is cancelled, the browser is shown again and the handler
        ' returns.
        If Not GUIActionControl.OpenProjectFromDialog Then
            InitBrowser()
            Exit Sub
        Else
            ' After a project has been opened, the two import menu items are hidden.
            ImportRealizzer1ProjectToolStripMenuItem.Visible = False
            ImportDepence1ProjectToolStripMenuItem.Visible = False
        End If
    End Sub

    Private Sub CloseProjectToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CloseProjectToolStripMenuItem.Click

        Dim l_ExitQuestion As New dlgExitDepence
        ' Yes saves through the normal Save handler first, No closes without saving, Cancel
        ' aborts; any other result also falls through and closes.
        Select Case l_ExitQuestion.ShowDialog(Me)
            Case System.Windows.Forms.DialogResult.Yes
                SaveToolStripMenuItem_Click(SaveToolStripMenuItem, Nothing)
            Case System.Windows.Forms.DialogResult.No
            Case System.Windows.Forms.DialogResult.Cancel
                Exit Sub
        End Select

        ' Teardown order: construction mode, close, empty session, menus off, then browser and
        ' caption reflect the empty state.
        Me.CurrentScreenMode = CurrentScreen.ConstructionMode
        Core.CloseSession()
        CreateSessionObject()
        MenueEnabled(False)
        InitBrowser()
        SetCaption()

    End Sub

    Private Sub Import3DModelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Import3DModelToolStripMenuItem.Click
        ' Same import call as the ribbon button, but with False as the first flag.
        GUIAction3D.Import3DModellFromFile(False, True)
    End Sub

    Private Sub CloseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CloseToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub ApplicationSettingsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ApplicationSettingsToolStripMenuItem.Click
        Dim l_Setting As New frmApplicationSettings
        ' The settings form is shown modally without an owner.
        l_Setting.ShowDialog()
    End Sub

    ''' <summary>
    ''' Each builder call below clears CurrentProjectPath, so the path must be set after it. The
    ''' extension follows the type: asset name "Spot" as a fixture gives "Spot.dfix" in the current
    ''' open assets folder. Other package types leave the filename as it was. DatabaseAsset must not
    ''' be Nothing here, even though the builders accept Nothing.
    ''' </summary>
    Public Sub NewAsset(AssetType As V3D.PackageType, DatabaseAsset As TDatabaseAsset)

        ' The builder runs first and sets CurrentProjectPath to empty; the path is assigned
        ' afterwards from the asset name and a type-specific extension.
        Select Case AssetType
            Case PackageType.pFixture
                NewFixtureAsset(DatabaseAsset)
                CurrentProjectPath = IO.Path.Combine(Folders.Path_CurrentOpenAssets.FullName, DatabaseAsset.AssetName & ".dfix")
            Case PackageType.pMaterial
                NewMaterialAsset(DatabaseAsset)
                CurrentProjectPath = IO.Path.Combine(Folders.Path_CurrentOpenAssets.FullName, DatabaseAsset.AssetName & ".dmat")
            Case PackageType.p3dModel
                NewModelAsset(DatabaseAsset)
                CurrentProjectPath = IO.Path.Combine(Folders.Path_CurrentOpenAssets.FullName, DatabaseAsset.AssetName & ".dmod")
        End Select

    End Sub

    ''' <summary>
    ''' Builds a history event for the current asset: with no file yet it is recorded as a creation,
    ''' otherwise the user must fill in an edit entry, and cancelling that dialog stops before
    ''' anything is saved or uploaded.
    ''' </summary>
    Private Sub UploadCloseAssetToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UploadCloseAssetToolStripMenuItem.Click
        Dim l_HistoryEvent As New THistoryEvent
        l_HistoryEvent.EventDate = Date.Now
        l_HistoryEvent.UserItent = AssetBuilderUser.GUID
        l_HistoryEvent.LibraryGUID = Session.CurrentAsset.LibraryGUID
        If Session.CurrentAsset.Filename = "" Then
            l_HistoryEvent.EventType = HistoryEventType.pCreation
            l_HistoryEvent.Description = "Initial Creation"
        Else
            l_HistoryEvent.EventType = HistoryEventType.pEdited
            Dim dlg As New dlgAddAssetHistory
            If dlg.ShowDialog(Me, l_HistoryEvent) <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        End If
        ' The local save runs first so the file at CurrentProjectPath is current before the
        ' database record is saved and the file is uploaded.
        SaveAssetToolStripMenuItem_Click(Nothing, New System.EventArgs)
        ' The database record is saved before the upload; if the upload then fails, no history
        ' entry is added and the session stays open.
        DataBaseAction.SaveAsset(Database, Session.CurrentAsset)
        If AssetManagementTools.UploadAssetAndUnlock(Database, New IO.FileInfo(CurrentProjectPath), Session.CurrentAsset.LibraryGUID, True) Then
            ' On success the history entry is written, the session is torn down and the database
            ' management window opens again.
            DataBaseAction.AddHistoryEntry(Database, Session.CurrentAsset.LibraryGUID, l_HistoryEvent)
            TLanguage.ShowMessage(MSG_UPLOAD_ASSET_SUCCSESS, MSG_UPLOAD_ASSET_SUCCSESS_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Core.CloseSession()
            CreateSessionObject()
            MenueEnabled(False)
            Dim dlg As New frmDatabaseManagement
            dlg.Show(Me, Database)
        End If
    End Sub

    Private Sub DiscardMyChangesAndCloseAssetToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DiscardMyChangesAndCloseAssetToolStripMenuItem.Click
        ' On confirmation the local asset file is deleted if present, the asset's locked-from
        ' value is rewritten to an empty string, and the session is torn down before the database
        ' management window reopens.
        If TLanguage.ShowMessage(MSG_DO_YOU_WANT_TO_DISCARD_CHANGES, MSG_DISCARD_CHANGED, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
            Dim l_LocalAsset As New IO.FileInfo(CurrentProjectPath)
            If l_LocalAsset.Exists Then
                l_LocalAsset.Delete()
            End If
            DataBaseAction.SetLockedFrom(Database, Session.CurrentAsset.LibraryGUID, "")
            Core.CloseSession()
            CreateSessionObject()
            MenueEnabled(False)
            Dim dlg As New frmDatabaseManagement
            dlg.Show(Me, Database)
        End If
    End Sub

    ''' <summary>
    ''' Opens a fixture-builder session in the temp folder and adds a single new fixture to the
    ''' project. DatabaseAsset may be Nothing, as from the Fixture Asset menu item; then the fixture
    ''' keeps its default name and library GUID, and Session.CurrentAsset is set to Nothing.
    ''' </summary>
    Public Sub NewFixtureAsset(DatabaseAsset As TDatabaseAsset)
        TCommand.CurrentProgress = "Create new Asset..."
        CurrentProjectPath = ""
        SetWaitDirectory()
        ' The mode is set before the session opens, whose AfterOpenSession restores its layout.
        Me.CurrentScreenMode = CurrentScreen.BuilderMode
        If Core.OpenSession(New IO.FileInfo(IO.Path.Combine(m_LatestOutputPath, "project.depence")), Core.SessionStartModes.FixtureBuilder) Then
            Dim l_Fixture As New TFixture
            l_Fixture.DMXLine = 0
            l_Fixture.DMXStartAddr = 1
            Session.CurrentAssetPackageInfo = New PackageInfo
            Session.CurrentAssetPackageInfo.PackageType = PackageType.pFixture
            If Not DatabaseAsset Is Nothing Then
                Session.CurrentAssetPackageInfo.AssetName = DatabaseAsset.AssetName
                l_Fixture.Name = DatabaseAsset.AssetName
                l_Fixture.LibraryGuid = DatabaseAsset.LibraryGUID
            End If
            Session.CurrentAsset = DatabaseAsset
            Session.CurrentFixture = l_Fixture
            Session.Project.AddObject(l_Fixture)
            ' The load and selection events are raised only after the fixture is in the project,
            ' so listeners see it.
            TEvent.Raise_AfterLoadProject(Session.Project)
            TEvent.Raise_AfterSelectionChange(Me)
            CreateRibbonMenu_Fixturebuilder()
            ' Of the four bar panels, only the fixture builder panel is left visible.
            BarPanel_FixBuilder.Visible = True
            BarPanel_FixBuilder.BringToFront()
            BarPanel_Main.Visible = False
            BarPanel_MaterialBuilder.Visible = False
            BarPanel_ModelBuilder.Visible = False
            DockPanel1.BringToFront()

            ' The test room is added as background objects before undo is reset, so the setup is
            ' not on the undo history.
            InitModelTest()
            UndoManager.Reset()
        Else
            ' On failure the message names the temp folder that was used.
            TLanguage.ShowMessage("Error on open Project " & m_LatestOutputPath, MsgBoxStyle.OkOnly, Nothing)
        End If
    End Sub

    Private Sub CreateNewFixtureAssetToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FixtureAssetToolStripMenuItem.Click
        NewFixtureAsset(Nothing)
    End Sub

    ''' <summary>
    ''' Handles both test-human buttons; the button's Checked state controls visibility, with
    ''' checked meaning shown. Nothing happens when no test human was loaded.
    ''' </summary>
    Private Sub btnTestHuman_Click(sender As System.Object, e As System.EventArgs) Handles btnTestHumanMat.Click, btnTestHuman.Click
        If Not m_HumanTest Is Nothing Then
            m_HumanTest.HardInvisible = Not sender.Checked
            ' Makes the engine rebuild its filtered object lists so the visibility change takes
            ' effect.
            Session.V3DEngine.NeedUpdateFilteredLists = True
        End If
    End Sub

    ''' <summary>
    ''' Applies one material to the current material and to all five preview models, so switching
    ''' previews always shows the same material. Where a preview fell back to PreviewCube, the cube
    ''' receives it more than once.
    ''' </summary>
    Public Sub MaterialBuilderChangeCurrentMatrial(newMat As IMaterial)
        CurrentMaterial = newMat
        PreviewCube.Material = newMat
        PreviewSphere.Material = newMat
        PreviewRoundCube.Material = newMat
        PreviewShaderBall.Material = newMat
        PreviewPlane.Material = newMat
    End Sub

    ''' <summary>
    ''' Sets up the material builder's lighting: an atmosphere using panorama_map.hdr, if present,
    ''' with the sun at azimuth 90, a hidden test human, and fixed exposure.
    ''' </summary>
    Private Sub InitMaterialtestBackground()
        Dim l_Atmo As New TAtmosphere
        l_Atmo.Init(Session.V3DEngine)
        l_Atmo.BlurryCubemap = True
        Dim l_territoryfile As New IO.FileInfo(IO.Path.Combine(Folders.Path_EngineResources.FullName, "panorama_map.hdr"))
        ' A missing panorama file produces a message, but the atmosphere is still added, only
        ' without the custom map.
        If Not l_territoryfile.Exists Then
            TLanguage.ShowMessage(MSG_ATMOSPHERE_NOT_FOUND, MsgBoxStyle.Critical, Nothing)
        Else
            l_Atmo.CustomMap_Selector = l_territoryfile.FullName
        End If
        l_Atmo.SunAzimut = 90
        ' The changed flag is set after all atmosphere properties are assigned.
        l_Atmo.AtmosphereWasChanged = True
        Session.Project.AddBackgroundObject(l_Atmo)


        Dim l_TestHumanFile As New IO.FileInfo(IO.Path.Combine(Folders.Path_EngineResources.FullName, "male.dmod"))

        m_HumanTest = Add3DModelAsObject(l_TestHumanFile)
        If Not m_HumanTest Is Nothing Then
            m_HumanTest.HardInvisible = True
        End If

        ' Auto exposure is turned off and exposure fixed at 1.75 for the builder's preview scene.
        Session.V3DEngine.CurrentRenderSettings.PostFX.AutoExposure = False
        Session.V3DEngine.CurrentRenderSettings.PostFX.Exposure = 1.75

    End Sub

    ''' <summary>
    ''' Imports every object in a model package and adds each one to the project as a background
    ''' object. It returns the last T3DModel found, or Nothing if the file does not exist or holds
    ''' no T3DModel; for example, a package with a null object and two models adds all three and
    ''' returns the second model.
    ''' </summary>
    Private Function Add3DModelAsObject(modelFileInfo As IO.FileInfo) As V3D.Objects.T3DModel

        Dim l_3DTestMesh As V3D.Objects.T3DModel = Nothing
        If modelFileInfo.Exists Then
            Dim l_PackageFile As New V3D.TPackageFile(Session.V3DEngine)
            Dim m_Mesh As List(Of Objects.TNullObject) = l_PackageFile.ImportObjectFromFile(modelFileInfo.FullName, False)
            For Each l_obj In m_Mesh
                Session.Project.AddBackgroundObject(l_obj)
                If TypeOf l_obj Is V3D.Objects.T3DModel Then l_3DTestMesh = l_obj
            Next
        End If
        Return l_3DTestMesh
    End Function

    ''' <summary>
    ''' Wraps a generated mesh in a new engine-initialized T3DModel; the caller must add it to the
    ''' project itself.
    ''' </summary>
    Private Function CreateTestMeshFromObject(tbaseMesh As V3D.Meshes.TBaseMesh) As V3D.Objects.T3DModel
        Dim retMesh As New V3D.Objects.T3DModel
        retMesh.Init(Session.V3DEngine)
        retMesh.Mesh = tbaseMesh
        Return retMesh
    End Function

    ''' <summary>
    ''' Builds the material preview scene: three generated shapes plus two packaged models, all
    ''' hidden and carrying CurrentMaterial, which must therefore exist before this is called. One
    ''' preview is then shown and selected.
    ''' </summary>
    Private Sub InitMaterialtest()

        InitMaterialtestBackground()

        ' A 200 x 200 x 200 box; it is also the fallback for the two packaged previews.
        PreviewCube = CreateTestMeshFromObject(Session.V3DEngine.GeometryGenerator.CreateBox(200, 200, 200, False, False))
        PreviewCube.Material = CurrentMaterial
        Session.Project.AddBackgroundObject(PreviewCube)
        PreviewCube.HardInvisible = True

        PreviewSphere = CreateTestMeshFromObject(Session.V3DEngine.GeometryGenerator.CreateSphere(100, 60, 60, False))
        PreviewSphere.Material = CurrentMaterial
        Session.Project.AddBackgroundObject(PreviewSphere)
        PreviewSphere.HardInvisible = True

        ' A 200 x 200 plane oriented on Y.
        PreviewPlane = CreateTestMeshFromObject(Session.V3DEngine.GeometryGenerator.CreatePlane(200, 200, Defines.TOrientation.Y))
        PreviewPlane.Material = CurrentMaterial
        Session.Project.AddBackgroundObject(PreviewPlane)
        PreviewPlane.HardInvisible = True


        Dim l_RoundCubeFile As New IO.FileInfo(IO.Path.Combine(Folders.Path_EngineResources.FullName, "RoundedCube.dmod"))

        PreviewRoundCube = Add3DModelAsObject(l_RoundCubeFile)

        ' If RoundedCube.dmod is missing or has no model, the box stands in; the box is already
        ' hidden and already has the material.
        If PreviewRoundCube Is Nothing Then
            PreviewRoundCube = PreviewCube
        Else
            PreviewRoundCube.HardInvisible = True
            PreviewRoundCube.Material = CurrentMaterial
        End If

        Dim l_shadeRBallFile As New IO.FileInfo(IO.Path.Combine(Folders.Path_EngineResources.FullName, "ShaderBall.dmod"))

        PreviewShaderBall = Add3DModelAsObject(l_shadeRBallFile)


        If PreviewShaderBall Is Nothing Then
            PreviewShaderBall = PreviewCube
        Else
            PreviewShaderBall.HardInvisible = True
            ' The shader ball is moved 100 units down on Y.
            PreviewShaderBall.Position = New Vector3(0, -100, 0)
            PreviewShaderBall.Material = CurrentMaterial
        End If

        ' The shader ball, or the box if it fell back, becomes the visible preview;
        ' PreviewModelLocked is held True during the assignment and released after.
        PreviewModelLocked = True
        CurrentPreviewModel = PreviewShaderBall
        CurrentPreviewModel.HardInvisible = False
        PreviewModelLocked = False


        Dim l_TestHumanFile As New IO.FileInfo(IO.Path.Combine(Folders.Path_EngineResources.FullName, "male.dmod"))

        m_HumanTest = Add3DModelAsObject(l_TestHumanFile)
        If Not m_HumanTest Is Nothing Then
            m_HumanTest.HardInvisible = True
        End If


        ' The selection is reset to just the preview model so the material builder starts with it
        ' selected.
        Session.Project.SelectionManager.Selection_Clear(Me, False)

        Session.Project.SelectionManager.Selection_Add(Me, CurrentPreviewModel, True)

        ' World matrices are updated after all positions are set, including the shader ball
        ' offset.
        Session.Project.UpdateAllWorldMatrix()

    End Sub

    ''' <summary>
    ''' Builds the model and fixture test room: a large grey box as the room and an atmosphere like
    ''' the one in the material builder.
    ''' </summary>
    Private Sub InitModelTest()

        Dim t3dFloor As New V3D.Objects.T3DCube()
        t3dFloor.Init(Session.V3DEngine)
        ' The room is 2500 wide, 1500 high and 2500 deep; with backface culling off, its faces
        ' render from both sides, including from inside the box.
        t3dFloor.Width = 2500
        t3dFloor.Height = 1500
        t3dFloor.Depth = 2500
        t3dFloor.BackfaceCulling = False
        Dim l_tem As New V3D.TPBRMaterial
        l_tem.Init(Session.V3DEngine)
        l_tem.DiffuseColor = Color.FromArgb(128, 128, 128)
        t3dFloor.Material = l_tem
        ' TestroomModel keeps a reference to the room box.
        TestroomModel = t3dFloor

        Session.Project.AddBackgroundObject(t3dFloor)

        Dim l_Atmo As New TAtmosphere
        l_Atmo.Init(Session.V3DEngine)
        l_Atmo.BlurryCubemap = True
        Dim l_territoryfile As New IO.FileInfo(IO.Path.Combine(Folders.Path_EngineResources.FullName, "panorama_map.hdr"))
        ' As in the material builder, a missing panorama only produces a message and the
        ' atmosphere is added without a custom map.
        If Not l_territoryfile.Exists Then
            TLanguage.ShowMessage(MSG_ATMOSPHERE_NOT_FOUND, MsgBoxStyle.Critical, Nothing)
        Else
            l_Atmo.CustomMap_Selector = l_territoryfile.FullName
        End If
        l_Atmo.SunAzimut = 90
        l_Atmo.AtmosphereWasChanged = True
        Session.Project.AddBackgroundObject(l_Atmo)
        TestAtmosphere = l_Atmo
        ' The test atmosphere starts hidden and stays reachable through TestAtmosphere.
        TestAtmosphere.HardInvisible = True
    End Sub

    ''' <summary>
    ''' The model builder's test scene: the test room and, as in the material builder, the test
    ''' human, hidden until Scale Human shows it.
    ''' </summary>
    Private Sub ModelBuilder_Init()
        InitModelTest()
        m_HumanTest = Add3DModelAsObject(New IO.FileInfo(IO.Path.Combine(Folders.Path_EngineResources.FullName, "male.dmod")))
        If Not m_HumanTest Is Nothing Then
            m_HumanTest.HardInvisible = True
        End If
    End Sub

    ''' <summary>
    ''' Material counterpart of NewFixtureAsset: opens a material-builder session in the temp folder
    ''' and creates a PBR material. DatabaseAsset may be Nothing, leaving the material unnamed and
    ''' Session.CurrentAsset set to Nothing.
    ''' </summary>
    Public Sub NewMaterialAsset(DatabaseAsset As TDatabaseAsset)

        TCommand.CurrentProgress = "Create new Asset..."

        CurrentProjectPath = ""

        SetWaitDirectory()

        Me.CurrentScreenMode = CurrentScreen.MaterialMode
        If Core.OpenSession(New IO.FileInfo(IO.Path.Combine(m_LatestOutputPath, "project.depence")), Core.SessionStartModes.MaterialBuilder) Then
            ' The material is created and given its defaults (roughness offset 20, grey 160)
            ' before InitMaterialtest, which assigns CurrentMaterial to every preview model.
            CurrentMaterial = New TPBRMaterial
            CurrentMaterial.Init(Session.V3DEngine)
            Session.CurrentAssetPackageInfo = New PackageInfo
            Session.CurrentAssetPackageInfo.PackageType = PackageType.pMaterial
            If Not DatabaseAsset Is Nothing Then
                CType(CurrentMaterial, TPBRMaterial).Name = DatabaseAsset.AssetName
            End If
            CType(CurrentMaterial, TPBRMaterial).RoughnessOffset = 20
            CType(CurrentMaterial, TPBRMaterial).DiffuseColor = Color.FromArgb(160, 160, 160)
            InitMaterialtest()
            Session.CurrentAsset = DatabaseAsset
            TEvent.Raise_AfterLoadProject(Session.Project)
            TEvent.Raise_AfterSelectionChange(Me)
            ' Only the material builder bar panel stays visible.
            BarPanel_FixBuilder.Visible = False
            BarPanel_Main.Visible = False
            BarPanel_MaterialBuilder.Visible = True
            BarPanel_MaterialBuilder.BringToFront()
            BarPanel_ModelBuilder.Visible = False
            DockPanel1.BringToFront()
            ' The same ribbon setup call as the fixture builder is used here.
            CreateRibbonMenu_Fixturebuilder()
            ' Undo is reset last, after the preview scene is built.
            UndoManager.Reset()
        Else
            ' On failure the message names the temp folder that was used.
            TLanguage.ShowMessage("Error on open Project " & m_LatestOutputPath, MsgBoxStyle.OkOnly, Nothing)
        End If
    End Sub


    Private Sub MaterialAssetToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MaterialAssetToolStripMenuItem.Click
        NewMaterialAsset(Nothing)
    End Sub

End Class
