' Hosts one 3D render view inside a panel and exposes its settings through a menu strip and an
' object context menu. InitView must run first: it creates the TRenderView over RenderPanel, and
' nearly every handler dereferences View afterwards. DropDownOpening and Opening handlers read the
' view, camera and project selection to set check and enabled states, while Click handlers write
' those settings back or pass the current selection to Core.GUIAction3D. Live mode flows both
' ways, from the checkbox to the view and from the shared OnViewLiveModeChange event back to the
' checkbox, with FUpdateLock stopping the echo. Release or disposal disposes the view and sets
' View to Nothing.
Imports SlimDX
Imports V3D
Imports V3D.Objects
Imports SlimDX.Direct3D9
Imports V3D.Defines
Imports V3D.R3D.Core
Imports Depence_2.Core

Public Class TRenderViewControl

    ''' <summary>
    ''' Engine passed to InitView; the shader reload and the engine debug window use it instead of
    ''' View.Engine.
    ''' </summary>
    Private FTV3DEngine As V3D.TV3DEngine
    ''' <summary>
    ''' Public so owners can reach the view directly. It is Nothing until InitView runs and again
    ''' after Release or disposal, so any handler without a Nothing check throws a
    ''' NullReferenceException in those periods.
    ''' </summary>
    Public View As V3D.TRenderView

#Region "Events"
    ''' <summary>
    ''' Raised with this control as sender, both from the window button click and from
    ''' RenderView_OnWindowBtnClick.
    ''' </summary>
    Public Event OnWindowBtnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
#End Region

#Region "Properties"
    ''' <summary>
    ''' True only while V3DEngineChanged pushes the view's live mode into cbLiveMode. This stops the
    ''' CheckedChanged handler that fires from writing the value back to the view or clearing the
    ''' current group.
    ''' </summary>
    Dim FUpdateLock As Boolean = False
#End Region

#Region "Constructors"
    Sub New()

        InitializeComponent()
        ' Placed after InitializeComponent so the child controls already exist when the control is
        ' passed for translation.
        Translator.TranslateControl(Me)

        ' The event is declared on the TEvent type, not on one view, so every instance hears
        ' changes for every view and V3DEngineChanged filters by reference. The Disposed handler
        ' removes the subscription again; while it stays attached, the shared event holds a
        ' reference to this control.
        AddHandler TEvent.OnViewLiveModeChange, AddressOf V3DEngineChanged

    End Sub

    ''' <summary>
    ''' Acts only when the changed view is this control's View. The lock around the checkbox
    ''' assignment keeps the programmatic change from being treated as a user toggle.
    ''' </summary>
    Private Sub V3DEngineChanged(ByVal sender As Object, ByVal renderview As V3D.TRenderView)
        If renderview Is View Then
            FUpdateLock = True
            cbLiveMode.Checked = renderview.LiveMode
            FUpdateLock = False
        End If
    End Sub

#End Region

#Region "Functions"

    ''' <summary>
    ''' When the user toggles the checkbox, this switches View.LiveMode. If the project then has a
    ''' CurrentGroup, it resets that group to Nothing and clears the selection. The whole handler is
    ''' skipped while FUpdateLock is set.
    ''' </summary>
    Private Sub cbLiveMode_CheckedChanged(sender As Object, e As EventArgs) Handles cbLiveMode.CheckedChanged

        If Not FUpdateLock Then
            View.LiveMode = cbLiveMode.Checked
            If Not View.Engine.MyProject.CurrentGroup Is Nothing Then
                View.Engine.MyProject.CurrentGroup = Nothing
                View.Engine.MyProject.SelectionManager.Selection_Clear(Me, True)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Call once before the control is used. It builds the TRenderView on RenderPanel with the
    ''' object context menu attached, mirrors its initial live mode into the checkbox, and leaves it
    ''' inactive until the visibility handler changes Active.
    ''' </summary>
    Public Sub InitView(ByVal AEngine As V3D.TV3DEngine)

        FTV3DEngine = AEngine
        View = New V3D.TRenderView(AEngine, RenderPanel, False, False, 0, 0)
        View.ContextMenu = ContextMenu_Object
        ' FUpdateLock is not set here. If the value differs, cbLiveMode_CheckedChanged runs,
        ' writes the same value back to View.LiveMode, and resets any current group and the
        ' selection.
        cbLiveMode.Checked = View.LiveMode
        ' Starts inactive; TRenderViewControl_VisibleChanged later copies the control's visibility
        ' into Active whenever visibility changes.
        View.Active = False

        ViewToolStripMenuItem.Visible = False

    End Sub


    ''' <summary>
    ''' Closes the editor's open menu windows when the parent form deactivates. It checks View and
    ''' View.Editor because it can run before InitView or after Release, which detaches it from
    ''' ParentForm.Deactivate.
    ''' </summary>
    Private Sub OnAppDeactivate(ByVal sender As Object, ByVal e As EventArgs)
        If Not View Is Nothing AndAlso Not View.Editor Is Nothing Then View.Editor.CloseMenuWindows()
    End Sub

    ''' <summary>
    ''' Undoes the constructor's subscription to the shared live-mode event and disposes the view if
    ''' Release has not already done so.
    ''' </summary>
    Private Sub TRenderViewControl_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed

        ' This runs twice on dispose: once called directly from Dispose, and once through Handles
        ' Me.Disposed. Setting View to Nothing makes the second run skip disposing the view.
        RemoveHandler TEvent.OnViewLiveModeChange, AddressOf V3DEngineChanged
        If Not View Is Nothing Then
            View.Dispose()
            View = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Explicit teardown an owner can call before disposal. It disposes the view and clears View,
    ''' so the later Disposed run skips it, then detaches OnAppDeactivate. ParentForm must still be
    ''' set when this runs, or the RemoveHandler line throws.
    ''' </summary>
    Public Sub Release()
        If Not View Is Nothing Then
            View.Dispose()
            View = Nothing
        End If
        RemoveHandler ParentForm.Deactivate, AddressOf OnAppDeactivate
    End Sub

    ''' <summary>
    ''' Ties View.Active to the control's visibility. It does nothing before InitView, while View is
    ''' still Nothing.
    ''' </summary>
    Private Sub TRenderViewControl_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged

        If Not View Is Nothing Then
            View.Active = Me.Visible
        End If

    End Sub

#Region "MenuStrip"

    ''' <summary>
    ''' Re-raises a window-button mouse click as OnWindowBtnClick with this control as sender. It
    ''' has no Handles clause, so it runs only where it is attached with AddHandler.
    ''' </summary>
    Private Sub RenderView_OnWindowBtnClick(ByVal sender As Object, ByVal e As MouseEventArgs)
        RaiseEvent OnWindowBtnClick(Me, e)
    End Sub

    Private Sub ReloadShadersToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReloadShadersToolStripMenuItem.Click

        FTV3DEngine.ShaderLib.Reload()

    End Sub

    ''' <summary>
    ''' Refreshes the Display submenu each time it opens, so the checks follow the view even after
    ''' changes made from elsewhere. The ruler and background-image items are disabled in
    ''' Perspektive and Parallel modes and enabled in every other mode; for example, Top enables
    ''' them and Parallel disables them.
    ''' </summary>
    Private Sub DisplayToolStripMenuItem_DropDownOpening(sender As Object, e As EventArgs) Handles DisplayToolStripMenuItem.DropDownOpening

        ' The two checks are computed independently, so when RenderMode is Photorealistic_OLD
        ' neither item is checked.
        Me.CADRenderingToolStripMenuItem.Checked = (View.RenderMode = RenderMode.CAD_Rendering)
        Me.PhotorealisticToolStripMenuItem.Checked = (View.RenderMode = RenderMode.Photorealistic)

        If View.ViewMode = Defines.TViewMode.Perspektive Or View.ViewMode = Defines.TViewMode.Parallel Then
            Me.LinealToolStripMenuItem.Enabled = False
            Me.FitBackgroundImageToolStripMenuItem.Enabled = False

        Else
            Me.LinealToolStripMenuItem.Enabled = True
            Me.FitBackgroundImageToolStripMenuItem.Enabled = True

        End If


        Me.WireframeToolStripMenuItem.Checked = View.Wireframe
        Me.LinealToolStripMenuItem.Checked = View.ShowLineal
    End Sub

    ''' <summary>
    ''' Each render-mode item follows its RenderMode assignment with CreateRenderPaths, so the
    ''' view's render paths are rebuilt for the new mode.
    ''' </summary>
    Private Sub PhotorealisticToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PhotorealisticToolStripMenuItem.Click

        View.RenderMode = RenderMode.Photorealistic
        View.CreateRenderPaths()

    End Sub

    ''' <summary>
    ''' Selects Photorealistic_OLD. It has no Handles clause, so it runs only where it is attached
    ''' with AddHandler.
    ''' </summary>
    Private Sub PhotorealisticToolStripMenuItem1_Click(sender As Object, e As EventArgs)

        View.RenderMode = RenderMode.Photorealistic_OLD
        View.CreateRenderPaths()

    End Sub

    Private Sub CADRenderingToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CADRenderingToolStripMenuItem.Click

        View.RenderMode = RenderMode.CAD_Rendering
        View.CreateRenderPaths()

    End Sub

    ''' <summary>
    ''' Copies the item's current Checked state to the view.
    ''' DisplayToolStripMenuItem_DropDownOpening resets that state from View.Wireframe each time the
    ''' menu opens.
    ''' </summary>
    Private Sub WireframeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles WireframeToolStripMenuItem.Click

        View.Wireframe = WireframeToolStripMenuItem.Checked

    End Sub

#Region "Rotation Focus"

    ''' <summary>
    ''' Clears all four rotation-focus checks, then checks the one matching
    ''' View.Camera.RotationMode. A mode outside these four leaves none checked.
    ''' </summary>
    Private Sub RotationFocusToolStripMenuItem_DropDownOpening(sender As Object, e As EventArgs) Handles RotationFocusToolStripMenuItem.DropDownOpening

        Me.MouseCursorToolStripMenuItem.Checked = False
        Me.CameraToolStripMenuItem1.Checked = False
        Me.SelectedObjectToolStripMenuItem.Checked = False
        Me.WorldCenterToolStripMenuItem.Checked = False

        Select Case View.Camera.RotationMode
            Case TCameraRotationMode.CursorPos : Me.MouseCursorToolStripMenuItem.Checked = True
            Case TCameraRotationMode.SelectedObject : Me.SelectedObjectToolStripMenuItem.Checked = True
            Case TCameraRotationMode.WorldCenter : Me.WorldCenterToolStripMenuItem.Checked = True
            Case TCameraRotationMode.Camera : Me.CameraToolStripMenuItem1.Checked = True
        End Select

    End Sub

    ''' <summary>
    ''' Each of the four rotation-focus items writes one fixed TCameraRotationMode to the camera;
    ''' the check marks are recomputed the next time the menu opens.
    ''' </summary>
    Private Sub MouseCursorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MouseCursorToolStripMenuItem.Click

        View.Camera.RotationMode = TCameraRotationMode.CursorPos

    End Sub

    Private Sub SelectedObjectToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SelectedObjectToolStripMenuItem.Click

        View.Camera.RotationMode = TCameraRotationMode.SelectedObject

    End Sub

    Private Sub CameraToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles CameraToolStripMenuItem1.Click

        View.Camera.RotationMode = TCameraRotationMode.Camera

    End Sub

    Private Sub WorldCenterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles WorldCenterToolStripMenuItem.Click

        View.Camera.RotationMode = TCameraRotationMode.WorldCenter

    End Sub

#End Region

#Region "Camera Mode"

    ''' <summary>
    ''' Rebuilds the Camera submenu on every opening. It clears the nine view-mode checks, checks
    ''' the one matching View.ViewMode, syncs the pick-distance check from the camera, and
    ''' regenerates the scene camera list.
    ''' </summary>
    Private Sub CameraToolStripMenuItem_DropDownOpening(sender As Object, e As EventArgs) Handles CameraToolStripMenuItem.DropDownOpening

        Me.BackToolStripMenuItem.Checked = False
        Me.BottomToolStripMenuItem.Checked = False
        Me.FrontToolStripMenuItem.Checked = False
        Me.IsometricToolStripMenuItem.Checked = False
        Me.LeftToolStripMenuItem.Checked = False
        Me.ParallelViewToolStripMenuItem.Checked = False
        Me.PerspectiveToolStripMenuItem.Checked = False
        Me.RightToolStripMenuItem.Checked = False
        Me.TopToolStripMenuItem.Checked = False

        LimitPickdistanceToolStripMenuItem.Checked = View.Camera.LimitPickDistance

        Select Case View.ViewMode
            Case TViewMode.Perspektive : Me.PerspectiveToolStripMenuItem.Checked = True
            Case TViewMode.Parallel : Me.ParallelViewToolStripMenuItem.Checked = True
            Case TViewMode.Left : Me.LeftToolStripMenuItem.Checked = True
            Case TViewMode.Right : Me.RightToolStripMenuItem.Checked = True
            Case TViewMode.Front : Me.FrontToolStripMenuItem.Checked = True
            Case TViewMode.Back : Me.BackToolStripMenuItem.Checked = True
            Case TViewMode.Top : Me.TopToolStripMenuItem.Checked = True
            Case TViewMode.Bottom : Me.BottomToolStripMenuItem.Checked = True
            Case TViewMode.Isometric : Me.IsometricToolStripMenuItem.Checked = True
        End Select

        ' The scene camera list is rebuilt from scratch each time: first the view's editor camera,
        ' then a separator, then one item per project camera. Each item's Tag holds the camera
        ' object that CameraMode_OnClick later activates.
        Dim editorcam As ToolStripMenuItem
        SceneCameraToolStripMenuItem.DropDownItems.Clear()
        editorcam = New ToolStripMenuItem("Editor Camera")
        editorcam.Tag = View.EditorCamera
        AddHandler editorcam.Click, AddressOf CameraMode_OnClick
        SceneCameraToolStripMenuItem.DropDownItems.Add(editorcam)

        SceneCameraToolStripMenuItem.DropDownItems.Add(New ToolStripSeparator)

        For Each tcam In Session.Project.AllCameras

            ' The item text comes from a cast of each camera, which throws InvalidCastException
            ' for a camera that is not of that object type.
            Dim camitm = New ToolStripMenuItem(CType(tcam, TDepenceObject).Name)
            camitm.Tag = tcam
            AddHandler camitm.Click, AddressOf CameraMode_OnClick
            SceneCameraToolStripMenuItem.DropDownItems.Add(camitm)

        Next

    End Sub

    ''' <summary>
    ''' Shared click handler for the editor camera item and every scene camera item. The Tag must
    ''' hold a TRTSCamera, or the cast throws.
    ''' </summary>
    Private Sub CameraMode_OnClick(sender As Object, e As EventArgs)

        Dim cam As TRTSCamera
        cam = CType(CType(sender, ToolStripMenuItem).Tag, TRTSCamera)
        Me.View.SetActiveCamera(cam)

    End Sub

    ''' <summary>
    ''' Handles all nine view-mode items. Each item's Tag must hold the integer value of its
    ''' TViewMode, which CInt converts before the assignment; a Tag that cannot convert to an
    ''' integer throws InvalidCastException.
    ''' </summary>
    Private Sub PerspectiveToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LeftToolStripMenuItem.Click, RightToolStripMenuItem.Click, FrontToolStripMenuItem.Click, BackToolStripMenuItem.Click, TopToolStripMenuItem.Click, BottomToolStripMenuItem.Click, IsometricToolStripMenuItem.Click, PerspectiveToolStripMenuItem.Click, ParallelViewToolStripMenuItem.Click

        View.ViewMode = CInt(CType(sender, ToolStripMenuItem).Tag)

    End Sub

#End Region

    ''' <summary>
    ''' Both debug items open a new non-modal window on each click. Its property grid edits the live
    ''' engine or view object directly, not a copy.
    ''' </summary>
    Private Sub EngineDebugToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EngineDebugToolStripMenuItem.Click
        Dim d As New frmDebugSettings
        d.PropertyGrid1.SelectedObject = FTV3DEngine
        d.Show()
    End Sub

    Private Sub ViewDebugToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewDebugToolStripMenuItem.Click
        Dim d As New frmDebugSettings
        d.PropertyGrid1.SelectedObject = View
        d.Show()
    End Sub

    Private Sub AlphaImgButton4_Click(sender As Object, e As EventArgs) Handles AlphaImgButton4.Click

        RaiseEvent OnWindowBtnClick(Me, e)

    End Sub

    ''' <summary>
    ''' Shows the render path's settings in the settings panel. With Ctrl, Shift and Alt all held,
    ''' it shows the whole render path object instead; if any one of the three is missing, it falls
    ''' back to Settings.
    ''' </summary>
    Private Sub SettingsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SettingsToolStripMenuItem.Click

        Dim objList As New List(Of Object)


        If (My.Computer.Keyboard.CtrlKeyDown And My.Computer.Keyboard.ShiftKeyDown And My.Computer.Keyboard.AltKeyDown) Then
            objList.Add(View.RenderPath)
        Else
            objList.Add(View.RenderPath.Settings)
        End If

        ' The array form lets the settings panel receive several objects; here the array always
        ' holds exactly one.
        TEvent.Raise_DisplayExternalObjectInSettings(Me, objList.ToArray, True)

    End Sub

#Region "Object Context"

    Private Sub DeleteObjectToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteObjectToolStripMenuItem.Click
        Core.GUIAction3D.DeleteSelectedNullObjects(True, True, True)
    End Sub

    ''' <summary>
    ''' The three distributor items differ only in the connector type they pass, and each also
    ''' passes this control's view.
    ''' </summary>
    Private Sub WaterDistributorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles WaterDistributorToolStripMenuItem.Click
        Core.GUIAction3D.AddDistributor(GetType(TWaterConnector), Me.View)
    End Sub

    Private Sub LightDistributorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LightDistributorToolStripMenuItem.Click
        Core.GUIAction3D.AddDistributor(GetType(TLightConnector), Me.View)
    End Sub

    Private Sub PowerDistributorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PowerDistributorToolStripMenuItem.Click
        Core.GUIAction3D.AddDistributor(GetType(TPowerConnector), Me.View)
    End Sub

    ''' <summary>
    ''' Runs for a layer item built in ContextMenu_Object_Opening, whose Tag is the TLayer. It moves
    ''' every selected object to that layer and recomputes static visibility once, after the loop.
    ''' </summary>
    Private Sub MoveToLayerToolStripMenuItem_Click(sender As Object, e As EventArgs)

        Dim Layer = CType(CType(sender, ToolStripMenuItem).Tag, TLayer)

        For Each nullobj In Session.Project.SelectionManager.SelectedObjects().Values
            If TypeOf (nullobj) Is TFixture Then
                nullobj.MoveToLayer(Layer, True)
            Else
                nullobj.MoveToLayer(Layer, True)
            End If

        Next

        Session.Project.UpdateStaticVisibility()

    End Sub

    ''' <summary>
    ''' Runs for an item built by CreateLayerMenuItem, whose Tag is a SpecifiedObjectGUID. It walks
    ''' each selected fixture's descendants and collects every one with that GUID, so the settings
    ''' panel shows the matching object from all selected fixtures together. For example, three
    ''' selected fixtures that each contain a child with that GUID give three objects.
    ''' </summary>
    Private Sub LayerSelected_Click(sender As Object, e As EventArgs)


        ' Tag is typed Object, so this implicit conversion needs Option Strict Off and throws if
        ' the Tag is not a Guid.
        Dim layerguid As Guid = CType(sender, ToolStripMenuItem).Tag
        Dim filteredobjects As New List(Of Object)

        For Each fixture In Session.Project.SelectionManager.SelectedFixtures().Values

            ' A fresh list is created for each fixture; GetAllChildsRecursive fills it with that
            ' fixture's descendants.
            Dim allchilds1 As New List(Of TNullObject)

            fixture.GetAllChildsRecursive(allchilds1, False)


            For Each child In allchilds1
                If child.SpecifiedObjectGUID = layerguid Then
                    filteredobjects.Add(child)
                End If
            Next

        Next

        TEvent.Raise_DisplayExternalObjectInSettings(Me, filteredobjects.ToArray, True)

    End Sub

    ''' <summary>
    ''' Builds one menu item for an object plus, recursively, a nested item for each of its
    ''' children, so the menu mirrors the object tree. Each item's Tag is its object's
    ''' SpecifiedObjectGUID and its click runs LayerSelected_Click. The nesting depth of the menu
    ''' equals the depth of the tree.
    ''' </summary>
    Private Function CreateLayerMenuItem(itm As TNullObject) As ToolStripMenuItem

        Dim NewMenuItem As New ToolStripMenuItem(itm.Name)
        NewMenuItem.Tag = itm.SpecifiedObjectGUID
        AddHandler NewMenuItem.Click, AddressOf LayerSelected_Click

        For Each child In itm.Childs

            NewMenuItem.DropDownItems.Add(CreateLayerMenuItem(child))
        Next

        Return NewMenuItem

    End Function

    ''' <summary>
    ''' Recomputes every context-menu entry from the current selection each time the menu opens. The
    ''' filter, mode, advanced-settings and layer submenus are cleared and regenerated here rather
    ''' than kept.
    ''' </summary>
    Private Sub ContextMenu_Object_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenu_Object.Opening

        ' A selected object of any kind enables delete, duplicate and move-to-layer. A selected
        ' fixture enables disconnect.
        Dim bSelNullObject = Session.Project.SelectionManager.SelectedObjects().Count > 0
        Dim bSelFixtures = Session.Project.SelectionManager.SelectedFixtures().Count > 0

        For Each fi In Session.Project.SelectionManager.SelectedFixtures().Values
            If Not fi.PatchedMode Is Nothing Then
                Exit For
            End If
        Next

        DeleteObjectToolStripMenuItem.Enabled = bSelNullObject
        DuplicateToolStripMenuItem.Enabled = bSelNullObject

        DisconnectAllConnectionsToolStripMenuItem.Enabled = bSelFixtures

        ' Auto-connect needs at least two selected fixtures; arrange and group further down need
        ' at least two selected objects of any kind.
        AutoConnectToolStripMenuItem.Enabled = Session.Project.SelectionManager.SelectedFixtures().Count > 1

        FilterByTypeToolStripMenuItem.DropDownItems.Clear()
        ' Built with False here; FilterByTypeToolStripMenuItem_Click rebuilds it with True when
        ' Ctrl is held.
        FilterByTypeToolStripMenuItem.DropDownItems.AddRange(Core.GUIAction3D.GetFilterSelectionToolStripItems(False).ToArray)
        FilterByTypeToolStripMenuItem.Enabled = FilterByTypeToolStripMenuItem.DropDownItems.Count > 0

        ChangeModeToolStripMenuItem.DropDownItems.Clear()
        ChangeModeToolStripMenuItem.DropDownItems.AddRange(Core.GUIAction3D.GetFilterFixtureModesToolStripItems().ToArray)
        ChangeModeToolStripMenuItem.Enabled = ChangeModeToolStripMenuItem.DropDownItems.Count > 0

        AdvancedSettingsToolStripMenuItem.DropDownItems.Clear()
        AdvancedSettingsToolStripMenuItem.Enabled = False

        ' Advanced settings are enabled only when fixtures are selected and CompareFixtures
        ' accepts the whole set. The submenu is then built from the first fixture's children,
        ' which stand for all of them. Because And does not short-circuit, CompareFixtures runs
        ' even when no fixture is selected.
        If bSelFixtures And TFixture.CompareFixtures(Session.Project.SelectionManager.SelectedFixtures().Values) Then
            AdvancedSettingsToolStripMenuItem.Enabled = True
            Dim ffi = Session.Project.SelectionManager.SelectedFixtures().Values.First

            For Each Item In ffi.Childs
                AdvancedSettingsToolStripMenuItem.DropDownItems.Add(CreateLayerMenuItem(Item))
            Next

        End If

        ArrangeObjectsToolStripMenuItem.Enabled = Session.Project.SelectionManager.SelectedObjects().Count > 1

        GroupObjectsToolStripMenuItem.Enabled = Session.Project.SelectionManager.SelectedObjects().Count > 1
        Dim bGroupObjects As Boolean = False
        Dim bOpenAggregat As Boolean = False

        ' Ungroup and destroy-module need exactly one selected object. Ungroup requires its exact
        ' runtime type to be TNullObject with children, since GetType Is ignores subclasses.
        ' Destroy-module requires an exact TFixture with IsAggregat set.
        If Session.Project.SelectionManager.SelectedObjects().Count = 1 Then


            ' The local shadows the type name TNullObject; GetType(TNullObject) below still names
            ' the type, because GetType takes a type.
            Dim TNullObject As TNullObject = Session.Project.SelectionManager.SelectedObjects().Values(0)

            If TNullObject.GetType Is GetType(TNullObject) AndAlso TNullObject.Childs.Count > 0 Then
                bGroupObjects = True
            End If

            If TNullObject.GetType Is GetType(TFixture) Then
                If CType(TNullObject, TFixture).IsAggregat Then
                    bOpenAggregat = True
                End If

            End If
        End If

        UngroupObjectsToolStripMenuItem.Enabled = bGroupObjects
        DestroyFixtureModuleToolStripMenuItem.Enabled = bOpenAggregat

        Dim bDoAggregat As Boolean = False

        ' With fixtures selected, the sum reduces to the total number of selected objects: for
        ' example, 2 fixtures among 3 objects gives 2 + (3 - 2) = 3. With no fixtures it stays 0,
        ' so creating a module needs at least one fixture and at least two objects in total.
        Dim CountSelection As Integer = Session.Project.SelectionManager.SelectedFixtures().Count

        If CountSelection > 0 Then
            CountSelection = CountSelection + (Session.Project.SelectionManager.SelectedObjects().Count - CountSelection)
        End If

        If CountSelection >= 2 Then bDoAggregat = True


        ' Create-module and destroy-module are never enabled at the same time.
        If bDoAggregat And Not bOpenAggregat Then
            CreateFixtureModuleToolStripMenuItem.Enabled = True
        Else
            CreateFixtureModuleToolStripMenuItem.Enabled = False
        End If

        If bSelNullObject Then

            MoveToLayerToolStripMenuItem.Enabled = True
            MoveToLayerToolStripMenuItem.DropDownItems.Clear()

            ' Adds one item per project layer, tagged with the TLayer for
            ' MoveToLayerToolStripMenuItem_Click. The current layer is checked only when exactly
            ' one object is selected; a multi-selection shows no check.
            For Each Layer As TLayer In Session.Project.AllLayers
                Dim Item As New ToolStripMenuItem
                Item.Image = Layer.LayerImage
                Item.Text = Layer.Name
                Item.Tag = Layer

                If Session.Project.SelectionManager.SelectedObjects().Count = 1 Then
                    Item.Checked = (Session.Project.SelectionManager.SelectedObjects().Values(0).Layer Is Layer)
                End If

                AddHandler Item.Click, AddressOf MoveToLayerToolStripMenuItem_Click
                MoveToLayerToolStripMenuItem.DropDownItems.Add(Item)
            Next

        Else
            MoveToLayerToolStripMenuItem.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Holding Ctrl while clicking the parent entry replaces the filter list built on opening with
    ''' the True variant.
    ''' </summary>
    Private Sub FilterByTypeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FilterByTypeToolStripMenuItem.Click

        If My.Computer.Keyboard.CtrlKeyDown Then
            FilterByTypeToolStripMenuItem.DropDownItems.Clear()
            FilterByTypeToolStripMenuItem.DropDownItems.AddRange(Core.GUIAction3D.GetFilterSelectionToolStripItems(True).ToArray)
            FilterByTypeToolStripMenuItem.Enabled = FilterByTypeToolStripMenuItem.DropDownItems.Count > 0
        End If

    End Sub

    Private Sub AutoConnectToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AutoConnectToolStripMenuItem.Click

        Core.GUIAction3D.AutoconnectFixtures()

    End Sub

    Private Sub DisconnectAllConnectionsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DisconnectAllConnectionsToolStripMenuItem.Click

        Core.GUIAction3D.DisconnectSelectedFixtures()

    End Sub

    Private Sub DuplicateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DuplicateToolStripMenuItem.Click

        If Session.Project.SelectionManager.SelectedObjects().Count > 0 Then
            Core.GUIAction3D.DuplicateObject(Session.Project.SelectionManager.SelectedObjects().Values.ToList, True)
        End If

    End Sub

    Private Sub ArrangeObjectsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ArrangeObjectsToolStripMenuItem.Click

        Core.GUIAction3D.ArrangeSelectedObjects()

    End Sub

#End Region

    ''' <summary>
    ''' Replaces both particle systems with fresh instances. The new water system must also be
    ''' assigned to the main render path's fluid renderer, which holds its own reference; the effect
    ''' system is replaced on the engine only. The cast throws if the view's render path is not a
    ''' TMain3DRenderPath.
    ''' </summary>
    Private Sub ResetParticlesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResetParticlesToolStripMenuItem.Click

        Session.V3DEngine.ParticleSystem.Dispose()
        Session.V3DEngine.ParticleSystem = New TWaterParticles(Session.V3DEngine)
        CType(View.RenderPath, TMain3DRenderPath).FluidRender.Particles = Session.V3DEngine.ParticleSystem

        Session.V3DEngine.ParticleSystem_FX.Dispose()
        Session.V3DEngine.ParticleSystem_FX = New TEffectParticles(Session.V3DEngine)

    End Sub

    Private Sub LinealToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LinealToolStripMenuItem.Click
        View.ShowLineal = Me.LinealToolStripMenuItem.Checked
    End Sub

    ''' <summary>
    ''' Marks the view focused while the pointer is over the render panel and unfocused when it
    ''' leaves. Both handlers check View for Nothing because they can fire before InitView or after
    ''' Release.
    ''' </summary>
    Private Sub RenderPanel_MouseEnter(sender As Object, e As EventArgs) Handles RenderPanel.MouseEnter
        If Not View Is Nothing Then View.Focused = True
    End Sub

    Private Sub RenderPanel_MouseLeave(sender As Object, e As EventArgs) Handles RenderPanel.MouseLeave
        If Not View Is Nothing Then View.Focused = False
    End Sub

    Private Sub TakeThumbnailToolStripMenuItem_Click(sender As Object, e As EventArgs)
        View.SaveRectangularThumbnailScreenshot(New IO.FileInfo("E:\test.png"))
    End Sub


    ''' <summary>
    ''' Grouping requires more than one selected object, which matches the Enabled rule in
    ''' ContextMenu_Object_Opening.
    ''' </summary>
    Private Sub Group1ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GroupObjectsToolStripMenuItem.Click

        If Session.Project.SelectionManager.SelectedObjects().Count > 1 Then
            Core.GUIAction3D.GroupObjects(Session.Project.SelectionManager.SelectedObjects().Values.ToList)
        End If

    End Sub

    ''' <summary>
    ''' Ungroups the first selected object. The menu enables this only when exactly one group object
    ''' is selected; Values(0) fails on an empty selection.
    ''' </summary>
    Private Sub Group2ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UngroupObjectsToolStripMenuItem.Click

        Core.GUIAction3D.UnGroupObjects(Session.Project.SelectionManager.SelectedObjects().Values(0))

    End Sub

    ''' <summary>
    ''' Requires more than one selected object. The menu's Enabled rule additionally needs at least
    ''' one fixture.
    ''' </summary>
    Private Sub CreateFixtureModuleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CreateFixtureModuleToolStripMenuItem.Click

        If Session.Project.SelectionManager.SelectedObjects().Count > 1 Then
            Core.GUIAction3D.CreateAggregat(Session.Project.SelectionManager.SelectedObjects().Values.ToList)
        End If

    End Sub

    ''' <summary>
    ''' Passes the whole selection, although the menu enables this only when a single aggregate is
    ''' selected.
    ''' </summary>
    Private Sub DestroyFixtureModuleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DestroyFixtureModuleToolStripMenuItem.Click

        Core.GUIAction3D.DestroyAggregats(Session.Project.SelectionManager.SelectedObjects().Values.ToList)

    End Sub


#End Region

    ''' <summary>
    ''' Opens the channel settings with the main form as owner. It has no Handles clause, so it runs
    ''' only where it is attached.
    ''' </summary>
    Private Sub DMXChannelTableToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Core.GUIActionControl.ShowChannelSettings(Core.MainForm)
    End Sub


#Region "VR / 3D stuff"

    Private Sub RenderPanel_Paint(sender As Object, e As PaintEventArgs) Handles RenderPanel.Paint

    End Sub

    Private Sub VRRenderingToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VRRenderingToolStripMenuItem.Click

    End Sub


#End Region

    ''' <summary>
    ''' Shows the view's camera object in the settings panel as a single-element array.
    ''' </summary>
    Private Sub FullToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FullToolStripMenuItem.Click
        Dim objList As New List(Of Object)
        objList.Add(View.Camera)
        TEvent.Raise_DisplayExternalObjectInSettings(Me, objList.ToArray, True)
    End Sub

    ''' <summary>
    ''' Switches the engine's active tool to background-image fitting. The Display dropdown handler
    ''' disables this item in Perspektive and Parallel modes.
    ''' </summary>
    Private Sub FitBackgroundImageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FitBackgroundImageToolStripMenuItem.Click

        View.Engine.Toolset.CurrentToolType = TToolType.BackgroundImage

    End Sub

    ''' <summary>
    ''' Pauses only the 3D thread while the reflection probes update, then resumes it. The two calls
    ''' must stay paired around any work added here, because nothing between them catches
    ''' exceptions.
    ''' </summary>
    Private Sub UpdateReflectionProbeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UpdateReflectionProbeToolStripMenuItem.Click
        ThreadSync.PauseThread_3D_Only()
        CType(View.RenderPath, TMain3DRenderPath).CubemapRendering.UpdateReflectionProbes()
        ThreadSync.ResumeThread_3D_Only()

    End Sub

    Private Sub FitBackgroundImageToolStripMenuItem_Click_1(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Calls the camera's own InitView to reset it, not this control's InitView.
    ''' </summary>
    Private Sub ResetCameraToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResetCameraToolStripMenuItem.Click
        View.Camera.InitView()
    End Sub

    ''' <summary>
    ''' Copies the item's check into the camera. CameraToolStripMenuItem_DropDownOpening reads it
    ''' back from the camera each time that menu opens.
    ''' </summary>
    Private Sub LimitPickdistanceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LimitPickdistanceToolStripMenuItem.Click
        View.Camera.LimitPickDistance = LimitPickdistanceToolStripMenuItem.Checked
    End Sub

    Private Sub UpdateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UpdateToolStripMenuItem.Click

        Session.ScreenManager.UpdateVisibility()

    End Sub

    ''' <summary>
    ''' Frames the selection only when at least one object is selected, so an empty selection leaves
    ''' the camera unchanged. The count comes from the view engine's project rather than
    ''' Session.Project, which the other handlers use.
    ''' </summary>
    Private Sub ZoomToSelectedObjectsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ZoomToSelectedObjectsToolStripMenuItem.Click

        If Session.V3DEngine.MyProject.SelectionManager.SelectedObjects().Count > 0 Then
            Dim box = View.Editor.GetSelectionBoundingBox
            View.Camera.LocateBoundingBox(box)
        End If

    End Sub

#End Region
End Class
