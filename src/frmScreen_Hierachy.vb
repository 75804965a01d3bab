' Shows the project's scene objects as a tree and keeps the tree's selection and the project's
' selection manager in step in both directions. The tree is bound to the project's object
' collection and refreshed whenever global events report added objects, a changed object list or a
' new selection. Two flags stop the two directions from feeding back into each other: _bRefreshing
' mutes tree-to-manager pushes while code rebuilds or reselects the tree, and _bInternalChange
' mutes manager-to-tree rebuilds while the form pushes its own selection. Context-menu handlers
' mostly create scene objects through GUIAction3D.AddSceneObject, some only when the Effects
' module is licensed. Cut/paste and drag-and-drop reparent objects, with drag-and-drop wrapped in
' one undo action and the dropped object's transform passed through BringInMatrix.
Imports SlimDX
Imports System.Linq
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports Rentelin.Shared.UndoRedo
Imports V3D
Imports V3D.Objects
Imports System.Runtime.InteropServices

Public Class frmScreen_Hierachy

    ''' <summary>
    ''' Raised whenever code changes the tree's contents or selection; TreeList_SelectionChanged
    ''' returns at once while it is True, so those programmatic changes are never written back into
    ''' the selection manager.
    ''' </summary>
    Dim _bRefreshing As Boolean = False
    ''' <summary>
    ''' Raised while TreeList_SelectionChanged writes into the selection manager.
    ''' AfterSelectionChange returns early while it is True, so the event caused by that write does
    ''' not clear and rebuild the selection the user just made in the tree.
    ''' </summary>
    Dim _bInternalChange As Boolean = False  

    ''' <summary>
    ''' Maps each record's runtime type to its icon's index in ImageCollection1.
    ''' TreeList_GetSelectImage fills it lazily, so each type's image is added only once.
    ''' </summary>
    Dim _ImageIndex As New Dictionary(Of Type, Integer)

    Public Sub New()
        ' Set before the designer code and the data binding run, so any SelectionChanged raised
        ' during setup is ignored.
        _bRefreshing = True
        InitializeComponent()

        TreeList.Appearance.FocusedRow.BackColor = SystemColors.ControlLight
        TreeList.Appearance.FocusedRow.ForeColor = SystemColors.Highlight
        
        TreeList.Appearance.SelectedRow.ForeColor = SystemColors.Highlight
        TreeList.Appearance.HideSelectionRow.ForeColor = SystemColors.Highlight

        Translator.TranslateForm(Me)

        ' RootValue Guid.Empty makes records whose parent value is Guid.Empty appear as top-level
        ' nodes. AfterSelectionChange later looks nodes up by each object's GUID.
        TreeList.DataSource = Core.Session.Project.AllNullObjectsNoBackground
        TreeList.RootValue = Guid.Empty

        ' These are shared events, so they can fire for this form at any time, including after it
        ' has been closed. AfterSelectionChange checks IsDisposed for that case.
        AddHandler TEvent.AfterAddObject, AddressOf AfterAddObject
        AddHandler TEvent.AfterChangeObjectList, AddressOf AfterChangeObjectList
        AddHandler TEvent.AfterSelectionChange, AddressOf AfterSelectionChange

        ' Starts the collection empty. TreeList_GetSelectImage computes a new icon's index as
        ' Count - 1, and that only matches the dictionary if nothing was in the collection before.
        ImageCollection1.Clear()

        _bRefreshing = False

        ' The asset-builder entry is shown only when the fixture-builder global flag is set.
        AssetBuilderToolStripMenuItem.Visible = Globals.TGlobal.IsFixtureBuilder
        ' The DMX camera item is wired here by AddHandler, not by a Handles clause.
        AddHandler DMXCameraToolStripMenuItem.Click, AddressOf DMXCameraToolStripMenuItem_Click
    End Sub
    Private Sub frmScreen_Hierachy_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' Reports every show and hide of this window to Core, passing the form itself.
        Core.Raise_WindowVisibleChange(Me)
    End Sub

#Region " Refresh UI "
    ''' <summary>
    ''' Reloads the tree from its data source with _bRefreshing raised, so selection changes caused
    ''' by the reload are not pushed to the selection manager. Exceptions from the reload are
    ''' swallowed, which also makes sure the flag is always reset afterwards.
    ''' </summary>
    Private Sub UpdateAllObjects()

        _bRefreshing = True
        Try
            TreeList.RefreshDataSource()
        Catch
        End Try
        _bRefreshing = False

    End Sub
    ''' <summary>
    ''' Same body as UpdateAllObjects: a full data-source reload guarded by _bRefreshing, with
    ''' errors discarded.
    ''' </summary>
    Private Sub RefreshAllObjects()

        _bRefreshing = True
        Try
            TreeList.RefreshDataSource()
        Catch
        End Try
        _bRefreshing = False

    End Sub
    Private Sub AfterChangeObjectList(sender As Object)
        ' Any change to the project's object list rebuilds the whole tree.
        RefreshAllObjects()
    End Sub
    Private Sub AfterAddObject(Parent As Object, objects As System.Collections.Generic.List(Of TDepenceObject))
        ' The parent and the list of added objects are not used; the tree is reloaded in full.
        UpdateAllObjects()
    End Sub
    ''' <summary>
    ''' Mirrors the selection manager's current selection into the tree, then scrolls so that the
    ''' first selected object that has a node is visible.
    ''' </summary>
    Private Sub AfterSelectionChange(Sender As Object)

        If IsDisposed Then Exit Sub

        ' Skips the rebuild when TreeList_SelectionChanged caused this event itself.
        If _bInternalChange Then Exit Sub

        ' Clearing and setting node selection below would raise SelectionChanged; the flag keeps
        ' that from being echoed back to the manager.
        _bRefreshing = True
        ' BeginUpdate/EndUpdate batch the clear and every reselection into one repaint.
        TreeList.BeginUpdate()
        TreeList.ClearSelection()
        Dim vTopNode As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing
        ' Selected objects with no node in the tree are skipped. For example, if objects A and B
        ' are selected but only A has a node, only A is selected and scrolled into view. vTopNode
        ' is the first match in the dictionary's enumeration order.
        For Each node In Session.Project.SelectionManager.SelectedObjects.Values
            Dim n = TreeList.FindNodeByKeyID(node.GUID)
            If n IsNot Nothing Then
                n.Selected = True
                If vTopNode Is Nothing Then vTopNode = n
            End If
        Next
        If vTopNode IsNot Nothing Then
            TreeList.MakeNodeVisible(vTopNode)
        End If
        TreeList.EndUpdate()
        _bRefreshing = False
    End Sub
#End Region

    ''' <summary>
    ''' Chooses each node's icon by the exact runtime type of its record. The first time a type is
    ''' seen, its image is appended and the new index is stored; later nodes of that type reuse it.
    ''' For example, the first cube node gets index 0 and a later light gets index 1. A subclass
    ''' gets its own entry even if its base type is already cached.
    ''' </summary>
    Private Sub TreeList_GetSelectImage(sender As Object, e As DevExpress.XtraTreeList.GetSelectImageEventArgs) Handles TreeList.GetSelectImage
        Dim o = TreeList.GetDataRecordByNode(e.Node)
        ' Nodes without a data record keep their default image.
        If o Is Nothing Then Return
        Dim type = o.GetType
        If _ImageIndex.ContainsKey(type) Then
            Dim imageIndex = _ImageIndex.Item(type)
            e.NodeImageIndex = imageIndex
        Else
            Dim img = V3D.Objects.ObjectImages.GetImageForType(type)
            ImageCollection1.AddImage(img)
            Dim ind = ImageCollection1.Images.Count - 1
            _ImageIndex.Add(type, ind)
            e.NodeImageIndex = ind
        End If
    End Sub

    ''' <summary>
    ''' For the cell in column 1, fills the whole cell rectangle with the record's layer color;
    ''' every other column is left untouched.
    ''' </summary>
    Private Sub TreeList_CustomDrawNodeCell(sender As Object, e As DevExpress.XtraTreeList.CustomDrawNodeCellEventArgs) Handles TreeList.CustomDrawNodeCell
        If e.Column.ColumnIndex = 1 Then
            Dim null As TNullObject = TreeList.GetDataRecordByNode(e.Node)
            ' Nodes without a record are not painted.
            If null Is Nothing Then Exit Sub
            Dim gr = e.Graphics
            Dim r = e.Bounds
            ' The brush is disposed after each cell.
            Using br As New Drawing.SolidBrush(null.Layer.Color)
                gr.FillRectangle(br, r)
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Pushes the tree's selection into the selection manager. The manager's selection is cleared
    ''' first, then every selected node's record is added in a single Selection_Add call.
    ''' </summary>
    Private Sub TreeList_SelectionChanged(sender As Object, e As EventArgs) Handles TreeList.SelectionChanged

        ' Changes made by code (refresh, mirroring, duplication) must not overwrite the manager's
        ' selection.
        If _bRefreshing = True Then Exit Sub

        ' Tells AfterSelectionChange to ignore the selection event that this handler's own writes
        ' will raise.
        _bInternalChange = True
        Dim oNodes As New List(Of TNullObject)
        Session.Project.SelectionManager.Selection_Clear(Me, False)

        Dim od As New List(Of TNullObject)
        'Select all treeview nodes
        For Each Node As TreeListNode In TreeList.Selection
            Dim null As TNullObject = TreeList.GetDataRecordByNode(Node)
            od.Add(null)
        Next
        ' One batched add, so the manager gets the full new selection at once and not one object
        ' at a time.
        Session.Project.SelectionManager.Selection_Add(Me, od, True)
        _bInternalChange = False
    End Sub

#Region " Menu "

    Private Sub DeleteSelectedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteSelectedToolStripMenuItem.Click
        ' Same action as btnDelete_Click.
        GUIAction3D.DeleteSelectedNullObjects(True, True, True)
    End Sub

    Private Sub GroupSelectedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GroupSelectedToolStripMenuItem.Click
        ' Grouping runs only with a non-empty selection and receives a list copied from the
        ' selected objects.
        If Session.Project.SelectionManager.SelectedObjects.Count > 0 Then
            GUIAction3D.GroupObjects(Session.Project.SelectionManager.SelectedObjects.Values.ToList)
        End If
    End Sub

    Private Sub DuplicateSelectedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DuplicateSelectedToolStripMenuItem.Click
        ' Duplication changes the tree and its selection; raising the flag stops those changes
        ' from being written back into the selection manager while it runs.
        _bRefreshing = True
        If Session.Project.SelectionManager.SelectedObjects.Count > 0 Then
            GUIAction3D.DuplicateObject(Session.Project.SelectionManager.SelectedObjects.Values.ToList, True)
        End If
        _bRefreshing = False
    End Sub

#Region " Add Objects "
    ''' <summary>
    ''' Each handler in this region creates one new scene object of the given type through
    ''' GUIAction3D.AddSceneObject, always with the same two True arguments.
    ''' </summary>
    Private Sub CubeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CubeToolStripMenuItem.Click
        GUIAction3D.AddSceneObject(GetType(T3DCube), True, True)
    End Sub

    Private Sub GroupObjectToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GroupObjectToolStripMenuItem.Click
        GUIAction3D.AddSceneObject(GetType(TNullObject), True, True)
    End Sub

    Private Sub SphereToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SphereToolStripMenuItem.Click
        GUIAction3D.AddSceneObject(GetType(T3DSphere), True, True)
    End Sub

    Private Sub CylinderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CylinderToolStripMenuItem.Click
        GUIAction3D.AddSceneObject(GetType(T3DCylinder), True, True)
    End Sub

    Private Sub PlaneToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PlaneToolStripMenuItem.Click
        GUIAction3D.AddSceneObject(GetType(T3DPlane), True, True)
    End Sub

    Private Sub SpotlightToolStripMenuItem_Click(sender As Object, e As EventArgs)
        GUIAction3D.AddSceneObject(GetType(TLight), True, True)
    End Sub

    Private Sub DiscToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DiscToolStripMenuItem.Click
        GUIAction3D.AddSceneObject(GetType(T3DDisc), True, True)
    End Sub

    Private Sub TrussToolStripMenuItem_Click(sender As Object, e As EventArgs)
        GUIAction3D.AddSceneObject(GetType(TTruss), True, True)
    End Sub

    Private Sub SplineToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub AtmosphereToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AtmosphereToolStripMenuItem.Click
        ' Bitwise test of the licensed-module flags: the And result equals Effects only when the
        ' Effects bit is set. For example, if Modules includes Effects plus other bits, the
        ' atmosphere is added; if it does not, the missing-module dialog is shown over the main
        ' form.
        If (Globals.D2Dng.Modules And Globals.Modules.Effects) = Globals.Modules.Effects Then
            GUIAction3D.AddSceneObject(GetType(TAtmosphere), True, True)
        Else
            dlgMissingModule.ShowMe(Core.MainForm, Globals.Modules.Effects)
        End If
    End Sub

    Private Sub MotorObjectToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MotorObjectToolStripMenuItem.Click
        GUIAction3D.AddSceneObject(GetType(TMotorObject), True, True)
    End Sub

    Private Sub FountainObjectToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FountainObjectToolStripMenuItem.Click
        GUIAction3D.AddSceneObject(GetType(TFountainObject), True, True)
    End Sub

    Private Sub ParticleEmitterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ParticleEmitterToolStripMenuItem.Click
        GUIAction3D.AddSceneObject(GetType(TParticleEmitter), True, True)
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        GUIAction3D.DeleteSelectedNullObjects(True, True, True)
    End Sub

    Private Sub Import3DModellToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Import3DModellToolStripMenuItem.Click
        ' Importing from file goes through GUIAction3D with two True arguments.
        GUIAction3D.Import3DModellFromFile(True, True)
    End Sub

    Private Sub btnImport3DModel_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ExportToPackageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportToPackageToolStripMenuItem.Click
        GUIAction3D.ExportSelectedToPackage()
    End Sub

    Private Sub ImportFromPackageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportFromPackageToolStripMenuItem.Click
        GUIAction3D.ImportFromPackage()
    End Sub

    Private Sub ExportMaterialToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportMaterialToolStripMenuItem.Click

    End Sub

    Private Sub ColorWheelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ColorWheelToolStripMenuItem.Click
        ' AddSceneObject's return value is used as the newly created wheel, which is then
        ' configured after it has been added.
        Dim ow As TWheelObject = GUIAction3D.AddSceneObject(GetType(TWheelObject), True, True)
        ow.WheelType = WheelType.Color
        ow.Name = "Color Wheel"
    End Sub

    Private Sub GoboWheelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GoboWheelToolStripMenuItem.Click
        Dim ow As TWheelObject = GUIAction3D.AddSceneObject(GetType(TWheelObject), True, True)
        ow.WheelType = WheelType.Gobo
        ow.Name = "Gobo Wheel"
    End Sub
    Private Sub EffectWheelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EffectWheelToolStripMenuItem.Click
        Dim ow As TWheelObject = GUIAction3D.AddSceneObject(GetType(TWheelObject), True, True)
        ow.WheelType = WheelType.Effect
        ow.Name = "Effect Wheel"
    End Sub
    Private Sub AnimationWheelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AnimationWheelToolStripMenuItem.Click
        ' Only the name is set here; the animation wheel has no WheelType assignment.
        Dim ow As TAnimationWheel = GUIAction3D.AddSceneObject(GetType(TAnimationWheel), True, True)
        ow.Name = "Animation Wheel"
    End Sub
    Private Sub WaterDistributorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles WaterDistributorToolStripMenuItem.Click
        Dim ow As TDistributor = GUIAction3D.AddSceneObject(GetType(TDistributor), True, True)
    End Sub

    Private Sub ValveObjectToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ValveObjectToolStripMenuItem.Click
        Dim ow As TValve = GUIAction3D.AddSceneObject(GetType(TValve), True, True)
    End Sub

    Private Sub PumpObjectToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PumpObjectToolStripMenuItem.Click
        Dim ow As TPump = GUIAction3D.AddSceneObject(GetType(TPump), True, True)
    End Sub

    Private Sub AutoconnectFixturesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AutoconnectFixturesToolStripMenuItem.Click
        ' Auto-connect and disconnect both act through GUIAction3D with no arguments from this
        ' form.
        GUIAction3D.AutoconnectFixtures()
    End Sub

    Private Sub DisconnectSelectedFixturesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DisconnectSelectedFixturesToolStripMenuItem.Click
        GUIAction3D.DisconnectSelectedFixtures()
    End Sub


    Private Sub CircleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CircleToolStripMenuItem.Click
        GUIAction3D.AddSceneObject(GetType(TCircleSpline), True, True)
    End Sub

    Private Sub SweepNurbsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SweepNurbsToolStripMenuItem.Click
        GUIAction3D.AddSceneObject(GetType(T3DSweepNurbs), True, True)
    End Sub


    Private Sub TestElementToolStripMenuItem_Click(sender As Object, e As EventArgs)
        GUIAction3D.AddSceneObject(GetType(T3D_MH_Head), True, True)
    End Sub

    Private Sub LoftNurbsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LoftNurbsToolStripMenuItem.Click
        GUIAction3D.AddSceneObject(GetType(T3DLoftNurbs), True, True)
    End Sub

    Private Sub ExtrudeNurbsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExtrudeNurbsToolStripMenuItem.Click
        GUIAction3D.AddSceneObject(GetType(T3DExtrudeNurbs), True, True)
    End Sub

    Private Sub TestElement2ToolStripMenuItem_Click(sender As Object, e As EventArgs)
        GUIAction3D.AddSceneObject(GetType(T3D_MH_Frame), True, True)
    End Sub

    Private Sub LaserToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LaserToolStripMenuItem.Click
        GUIAction3D.AddSceneObject(GetType(TLaser), True, True)
    End Sub

    Private Sub StreightElementToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StreightElementToolStripMenuItem.Click
        GUIAction3D.AddSceneObject(GetType(TTrussStreight), True, True)
    End Sub

    Private Sub CircleElementToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CircleElementToolStripMenuItem.Click
        GUIAction3D.AddSceneObject(GetType(TTrussCircle), True, True)
    End Sub

    Private Sub AngleElementToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AngleElementToolStripMenuItem.Click
        GUIAction3D.AddSceneObject(GetType(TTrussAngle), True, True)
    End Sub

    Private Sub CornerElementToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CornerElementToolStripMenuItem.Click
        GUIAction3D.AddSceneObject(GetType(TTrussCorner), True, True)
    End Sub

    Private Sub LayherElementToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LayherElementToolStripMenuItem.Click
        GUIAction3D.AddSceneObject(GetType(TTrussLayher), True, True)
    End Sub

    Private Sub HingeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HingeToolStripMenuItem.Click
        GUIAction3D.AddSceneObject(GetType(THingeAxis), True, True)
    End Sub
    Private Sub ReflectionProbeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReflectionProbeToolStripMenuItem.Click
        ' Uses the same Effects-module bit test as the atmosphere entry.
        If (Globals.D2Dng.Modules And Globals.Modules.Effects) = Globals.Modules.Effects Then

            GUIAction3D.AddSceneObject(GetType(TReflectionProbe), True, True)
        Else
            dlgMissingModule.ShowMe(Core.MainForm, Globals.Modules.Effects)
        End If
    End Sub


    Private Sub VideoProjectorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VideoProjectorToolStripMenuItem.Click
        GUIAction3D.AddSceneObject(GetType(TVideoProjector), True, True)
    End Sub

    Private Sub FireEmitterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FireEmitterToolStripMenuItem.Click
        GUIAction3D.AddSceneObject(GetType(TEffectEmitter), True, True)
    End Sub

    Private Sub FXControllerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FXControllerToolStripMenuItem.Click
        GUIAction3D.AddSceneObject(GetType(TFXController), True, True)
    End Sub

    Private Sub DMXCameraToolStripMenuItem_Click(sender As Object, e As EventArgs)
        GUIAction3D.AddSceneObject(GetType(TDMXCamera), True, True)
    End Sub

    Private Sub CameraToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CameraToolStripMenuItem.Click
        ' The new camera is created with NoCameraInterpolation switched on.
        Dim o As TRTSCamera = GUIAction3D.AddSceneObject(GetType(TRTSCamera), True, True)
        o.NoCameraInterpolation = True
    End Sub

    Private Sub DynamicsWheelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DynamicsWheelToolStripMenuItem.Click
        GUIAction3D.AddSceneObject(GetType(TDynamicsWheel), True, True)
    End Sub

    Private Sub ImportAnimationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportAnimationToolStripMenuItem.Click
        ' Adds an animation through GUIAction3D and does not create a scene object here.
        GUIAction3D.AddAnimationToEvaluator()
    End Sub

    Private Sub AnchorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AnchorToolStripMenuItem.Click
        GUIAction3D.AddSceneObject(GetType(TAnchorObject), True, True)
    End Sub

    Private Sub ModelAssetToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ModelAssetToolStripMenuItem.Click
        GUIAction3D.AddSceneObject(GetType(TModelAsset), True, True)
    End Sub

    Private Sub ReflectionPlaneToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReflectionPlaneToolStripMenuItem.Click
        ' Uses the same Effects-module bit test as the atmosphere entry.
        If (Globals.D2Dng.Modules And Globals.Modules.Effects) = Globals.Modules.Effects Then
            GUIAction3D.AddSceneObject(GetType(TPlanarReflector), True, True)
        Else
            dlgMissingModule.ShowMe(Core.MainForm, Globals.Modules.Effects)
        End If
    End Sub

    Private Sub ZoomFountainObjectToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ZoomFountainObjectToolStripMenuItem.Click
        GUIAction3D.AddSceneObject(GetType(TZoomFountainObject), True, True)
    End Sub

    Private Sub FlameFountainObjectToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FlameFountainObjectToolStripMenuItem.Click
        GUIAction3D.AddSceneObject(GetType(TFlameFountainObject), True, True)
    End Sub

    ''' <summary>
    ''' Only the first selected object in dictionary order gets UpdateGroupCenter. World matrices
    ''' are then recomputed for the whole project and the editor is told to move its selection
    ''' center; both steps run even when nothing is selected.
    ''' </summary>
    Private Sub UpdateGroupCenterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UpdateGroupCenterToolStripMenuItem.Click
        If Session.Project.SelectionManager.SelectedObjects.Count > 0 Then
            Session.Project.SelectionManager.SelectedObjects.Values(0).UpdateGroupCenter()
        End If
        Session.Project.UpdateAllWorldMatrix()
        TEvent.Raise_EditorUpdateSelectionCenter(Me)
    End Sub

    Private Sub MoveMotorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MoveMotorToolStripMenuItem.Click
        GUIAction3D.AddSceneObject(GetType(TMoveMotor), True, True)
    End Sub

    Private Sub LightObjectToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Creates a light and configures it as a DMX light, turned -90 about X and enabled. World
    ''' matrices are recomputed because the rotation changed after creation. Nothing is done if
    ''' creation returns Nothing.
    ''' </summary>
    Private Sub PointlightToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PointlightToolStripMenuItem.Click
        Dim ol As TLight = GUIAction3D.AddSceneObject(GetType(TLight), True, True)
        If ol IsNot Nothing Then
            ol.LightType = TLightType.DMX
            ol.Rotation_X = -90
            ol.Enabled = True
            Session.Project.UpdateAllWorldMatrix()
        End If
    End Sub

    Private Sub AirShooterObjectToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AirShooterObjectToolStripMenuItem.Click
        GUIAction3D.AddSceneObject(GetType(TAirShooter), True, True)
    End Sub

    Private Sub TubeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TubeToolStripMenuItem.Click
        GUIAction3D.AddSceneObject(GetType(T3DTube), True, True)
    End Sub

    Private Sub LaserLinkToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LaserLinkToolStripMenuItem.Click
        GUIAction3D.AddSceneObject(GetType(TLaserLink), True, True)
    End Sub

    Private Sub AreaLightToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AreaLightToolStripMenuItem.Click
        GUIAction3D.AddSceneObject(GetType(TAreaLight), True, True)
    End Sub

    Private Sub AutoTriggerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AutoTriggerToolStripMenuItem.Click
        GUIAction3D.AddSceneObject(GetType(TAutoTrigger), True, True)
    End Sub

#End Region

    ''' <summary>
    ''' Holds the objects marked by Cut. Cut only records them; nothing is removed from the scene.
    ''' Paste reparents them and then empties the list.
    ''' </summary>
    Dim objectlist As List(Of TNullObject) = New List(Of TNullObject)
    Private Sub CutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CutToolStripMenuItem.Click
        ' With an empty selection, Cut keeps whatever list an earlier Cut stored.
        If Session.Project.SelectionManager.SelectedObjects.Count > 0 Then
            objectlist.Clear()
            objectlist.AddRange(Session.Project.SelectionManager.SelectedObjects.Values)
        End If
    End Sub

    ''' <summary>
    ''' Reparents the cut objects under the single selected object. With zero or several objects
    ''' selected, nothing is reparented, yet the scene graph is still updated and the cut list is
    ''' still cleared. For example, with A and B cut and C (a child of A) selected, A is skipped
    ''' because it is an ancestor of C, and B becomes a child of C.
    ''' </summary>
    Private Sub PasteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PasteToolStripMenuItem.Click
        If objectlist.Count > 0 Then
            If Session.Project.SelectionManager.SelectedObjects.Values.Count = 1 Then
                Dim parent As TNullObject = Session.Project.SelectionManager.SelectedObjects.Values.First
                For Each obj In objectlist
                    ' An object is never made its own parent, nor the child of one of its descendants.
                    If Not obj Is parent AndAlso Not IsAncestorOf(obj, parent) Then
                        ' Both the parent reference and the parent GUID are set; the scene graph
                        ' is rebuilt after the loop, and the tree is reloaded.
                        obj.ParentObject = parent
                        obj.ParentObjectGUID = parent.GUID
                    End If
                Next
            End If
            Session.Project.UpdateSceneGraph()
            RefreshAllObjects()
            objectlist.Clear()
        End If

    End Sub

    ''' <summary>
    ''' Walks up the parent chain starting at node itself and returns True if ancestor is found on
    ''' the way. For a chain C→B→A, IsAncestorOf(A, C) is True and IsAncestorOf(C, A) is False. The
    ''' walk stops at Nothing, or at a parent that is not a TNullObject, because TryCast returns
    ''' Nothing there.
    ''' </summary>
    Private Function IsAncestorOf(ancestor As TNullObject, node As TNullObject) As Boolean
        Dim p As TNullObject = node
        While p IsNot Nothing
            If p Is ancestor Then Return True
            p = TryCast(p.ParentObject, TNullObject)
        End While
        Return False
    End Function

    Private Sub BillboardToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BillboardToolStripMenuItem.Click
        GUIAction3D.AddSceneObject(GetType(TBillboard), True, True)
    End Sub

    Private Sub ManualFramingShuttersToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ManualFramingShuttersToolStripMenuItem.Click
        GUIAction3D.AddSceneObject(GetType(TManualFramingShutters), True, True)
    End Sub

    Private Sub OmnidirectionalLightToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OmnidirectionalLightToolStripMenuItem.Click
        GUIAction3D.AddSceneObject(GetType(TOmniLight), True, True)
    End Sub

    Private Sub InternalLaserControlToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InternalLaserControlToolStripMenuItem.Click
        GUIAction3D.AddSceneObject(GetType(TInternalLaserDevice), True, True)
    End Sub

    Private Sub PositionObjectToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PositionObjectToolStripMenuItem.Click
        GUIAction3D.AddSceneObject(GetType(TPositionObject), True, True)
    End Sub

    Private Sub CursorLayerToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub TreeList_DragObjectDrop(ByVal sender As System.Object, ByVal e As DevExpress.XtraTreeList.DragObjectDropEventArgs) Handles TreeList.DragObjectDrop
        ' The scene graph is rebuilt after a drag object is dropped.
        Session.Project.UpdateSceneGraph()
    End Sub

    Private Sub TreeList_AfterDragNode(sender As Object, e As NodeEventArgs) Handles TreeList.AfterDragNode
        ' Closes the undo action opened in TreeList_BeforeDragNode; property changes recorded
        ' between the two calls belong to that action.
        Session.Project.UpdateSceneGraph()
        UndoManager.EndAction()
    End Sub

    Private Sub TreeList_BeforeDragNode(sender As Object, e As BeforeDragNodeEventArgs) Handles TreeList.BeforeDragNode
        ' Opens the undo action that TreeList_AfterDragNode closes.
        UndoManager.BeginAction("Change Hierachy")
    End Sub

    Private Sub TreeList_DragCancelNode(sender As Object, e As EventArgs) Handles TreeList.DragCancelNode

    End Sub

    Private Sub TreeList_MouseUp(sender As Object, e As MouseEventArgs) Handles TreeList.MouseUp
        ' A click on empty tree space with no modifier keys held clears the tree selection. That
        ' raises SelectionChanged, which also clears the manager's selection unless a refresh is
        ' running.
        If Control.ModifierKeys = Keys.None Then
            Dim ol As TreeList = CType(sender, TreeList)
            Dim info = ol.CalcHitInfo(New Point(e.X, e.Y))
            If info.Node Is Nothing Then
                ol.ClearSelection()
            End If
        End If
    End Sub
    ''' <summary>
    ''' After a successful drop, and unless Alt is held, records the dragged object's Position and
    ''' Rotation for undo and then passes a matrix to BringInMatrix. Dropped onto a node, the matrix
    ''' is the inverse of that parent's world matrix; dropped where there is no parent record, it is
    ''' the world matrix of whatever ParentObject still refers to. With Alt held, the object's
    ''' transform values are left as they are.
    ''' </summary>
    Private Sub TreeList_AfterDropNode(sender As Object, e As AfterDropNodeEventArgs) Handles TreeList.AfterDropNode
        'Fixup current Matrix
        If e.IsSuccess Then
            If e.Node IsNot Nothing Then
                If Not My.Computer.Keyboard.AltKeyDown Then

                    Dim null = CType(TreeList.GetDataRecordByNode(e.Node), TNullObject)
                    Dim parent = CType(TreeList.GetDataRecordByNode(e.DestinationNode), TNullObject)
                    ' The snapshots are taken before BringInMatrix, so undo restores the pre-drop
                    ' position and rotation.
                    UndoManager.BeforePropertyChange(null, NameOf(null.Position))
                    UndoManager.BeforePropertyChange(null, NameOf(null.Rotation))
                    If parent IsNot Nothing Then
                        ' For example, a parent whose world matrix translates by (10,0,0) produces
                        ' an inverse that translates by (-10,0,0).
                        Dim m As Matrix = Matrix.Invert(parent.WorldMatrix)
                        null.BringInMatrix(m)
                    Else
                        If null.ParentObject IsNot Nothing Then
                            Dim m As Matrix = CType(null.ParentObject, TNullObject).WorldMatrix
                            null.BringInMatrix(m)
                        End If
                    End If
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Records the dragged object's ParentObjectGUID before the drop moves it, so undo can restore
    ''' the old parent. Nothing is recorded for a cancelled drop or a missing source node.
    ''' </summary>
    Private Sub TreeList_BeforeDropNode(sender As Object, e As BeforeDropNodeEventArgs) Handles TreeList.BeforeDropNode
        If Not e.Cancel Then
            If e.SourceNode IsNot Nothing Then
                UndoManager.BeforePropertyChange(CType(TreeList.GetDataRecordByNode(e.SourceNode), TNullObject), NameOf(TNullObject.ParentObjectGUID))
            End If
        End If
    End Sub
#End Region

    Private Sub TreeList_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TreeList.KeyPress
        ' Both "o" and "O" locate the selected object.
        If (e.KeyChar = "o" Or e.KeyChar = "O") Then
            GUIAction3D.LocateSelectedObject()
        End If
        ' Every key press is marked handled, whether or not it was "o".
        e.Handled = True
    End Sub

    Private Sub MassToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MassToolStripMenuItem.Click
        GUIAction3D.AddSceneObject(GetType(TMassCrowd), True, True)
    End Sub

    Private Sub DeskDoughToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeskDoughToolStripMenuItem.Click
        GUIAction3D.AddSceneObject(GetType(TDeskDough), True, True)
    End Sub

    Private Sub CameraSelectorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CameraSelectorToolStripMenuItem.Click
        GUIAction3D.AddSceneObject(GetType(TCameraSelector), True, True)
    End Sub

    Private Sub BarndoorsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BarndoorsToolStripMenuItem.Click
        GUIAction3D.AddSceneObject(GetType(Objects.TBarndoors), True, True)
    End Sub

    Private Sub ChildFixtureToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ChildFixtureToolStripMenuItem.Click
        ' The fixture is created first; the warning box appears only afterwards.
        GUIAction3D.AddSceneObject(GetType(TFixture), True, True)
        MessageBox.Show("Warning! Make sure to use this Fixture Object as a CHILD only! Do not swap it with the initial root fixture!", "Fixture", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
End Class
