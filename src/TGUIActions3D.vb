' Collects the editor commands that the 3D user interface calls: dialogs that import projects,
' patches, models and animations; creating, deleting, grouping and duplicating scene objects;
' saving builder assets to package files; switching the active editing tool; and building filter
' menus over the current selection. Almost every method works on the shared Session.Project, its
' SelectionManager and Session.V3DEngine rather than on state of its own, and afterwards raises
' TEvent notifications so other views refresh. Scene edits are recorded in UndoManager, either
' between BeginAction and EndAction or as one single action. Longer operations pause worker
' threads through ThreadSync and resume them afterwards. The constructor subscribes to the
' spline-arrange request event and Dispose removes that handler, so an instance keeps receiving
' those requests until it is disposed.
Imports System.IO
Imports SlimDX
Imports V3D
Imports V3D.Objects
Imports V3D.Meshes
Imports Globals
Imports Rentelin.Shared.UndoRedo
Imports Rentelin.Shared
Imports DevExpress.XtraEditors
Imports Depence_2.MVRImport
Imports Depence_2.CaptureglTFImport

Public Class TGUIActions3D
    Implements IDisposable

    ''' <summary>
    ''' GroupObjects and CreateAggregat both show this text when the passed objects do not all share
    ''' the first object's parent.
    ''' </summary>
    <LocalizedField()>
    Private Const STR_OBJECT_CANT_GROUP As String = "You can only group objects which have the same parent!"

    <LocalizedField()>
    Private Const STR_IMPORT_ERROR As String = "Can't import"

    <LocalizedField()>
    Private Const STR_IMPORT_ERROR2 As String = "An error occurs while reading the file"

    ''' <summary>
    ''' DeleteNullObjects places the object count between this text and STR_OBJECTS_, for example
    ''' "You are sure to delete 4 objects?".
    ''' </summary>
    <LocalizedField()>
    Private Const STR_ARE_YOU_SEUR_TO_DELETE As String = "You are sure to delete"

    <LocalizedField()>
    Private Const STR_OBJECTS_ As String = "objects?"

    <LocalizedField()>
    Private Const STR_DELETE As String = "Delete"

    <LocalizedField()>
    Private Const STR_CANT_RENAME_FILE As String = "Can't backup original file"

    <LocalizedField()>
    Private Const STR_SAVE_ERROR As String = "Error while saving Fixture File!"

    <LocalizedField()>
    Private Const STR_CANT_DELETE_FILE As String = "Can't delete original file"

    <LocalizedField()>
    Private Const STR_NO_ACTIVE_VIEW As String = "No View Active"

    ''' <summary>
    ''' SelectAtmosphere shows this question, with STR_CMB_CREATE_ATMOS_02 as its caption, when the
    ''' project has no atmosphere.
    ''' </summary>
    <LocalizedField()>
    Private Const STR_CMB_CREATE_ATMOS_01 As String = "Your Project does not have an Atmosphere yet. Do you want to create one now?"

    <LocalizedField()>
    Private Const STR_CMB_CREATE_ATMOS_02 As String = "Atmosphere"
    Public Sub New()
        ' The subscription keeps this instance reachable from TEvent until Dispose(True) removes
        ' the handler again.
        AddHandler TEvent.ArrangeOnSplineEditorRequest, AddressOf Me.ArrangeObjectsOnSplineExternal
    End Sub

    ''' <summary>
    ''' Opens a legacy project chosen by the user. A False result from ImportProject shows the
    ''' import error; on success the UI offers neither legacy import afterwards.
    ''' </summary>
    Public Sub ImportRealizzerOneProject()
        Dim dlg As New OpenFileDialog
        dlg.Title = "Import Realizzer 1 Project"
        dlg.Filter = "Realizzer Project|*.project"
        If dlg.ShowDialog = DialogResult.OK Then
            Dim oldImporter As New RealizzerOne.OldRealizzerImporter
            If Not oldImporter.ImportProject(New FileInfo(dlg.FileName)) Then
                MsgBox(STR_IMPORT_ERROR, MsgBoxStyle.OkOnly, Nothing)
            Else
                ' After a successful import both legacy-import menu entries are hidden, not only
                ' the one that was used.
                Core.MainForm.ImportRealizzer1ProjectToolStripMenuItem.Visible = False
                Core.MainForm.ImportDepence1ProjectToolStripMenuItem.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Follows the same pattern as ImportRealizzerOneProject, with a file dialog that only matches
    ''' a file with that exact fixed name.
    ''' </summary>
    Public Sub ImportDepenceOneProject()
        Dim dlg As New OpenFileDialog
        dlg.Title = "Import Depence 1 Project"
        dlg.Filter = "Depence 1 Project  (SyncroWorld.xml)|SyncroWorld.xml"
        If dlg.ShowDialog = DialogResult.OK Then
            Dim oldImporter As New DepenceOne.OldDepenceImporter()
            If Not oldImporter.ImportProject(New FileInfo(dlg.FileName)) Then
                MsgBox(STR_IMPORT_ERROR, MsgBoxStyle.OkOnly, Nothing)
            Else
                Core.MainForm.ImportRealizzer1ProjectToolStripMenuItem.Visible = False
                Core.MainForm.ImportDepence1ProjectToolStripMenuItem.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Passes the chosen XML file to TMAPatchImport; this method does not inspect any result.
    ''' </summary>
    Public Sub ImportPatchFromMA()
        Dim dlg As New OpenFileDialog
        dlg.Title = "Import MA Patch"
        dlg.Filter = "XML File|*.xml"
        If dlg.ShowDialog = DialogResult.OK Then
            Dim MAImport As New TMAPatchImport
            MAImport.ImportPatch(New FileInfo(dlg.FileName))
        End If
    End Sub

    ''' <summary>
    ''' ImportFromFile reports success as a Boolean, and only a False result brings up the
    ''' read-error dialog.
    ''' </summary>
    Public Sub ImportMVRFile()
        Dim dlg As New OpenFileDialog
        dlg.Title = "Import MVR Patch"
        dlg.Filter = "MVR File|*.mvr"
        If dlg.ShowDialog = DialogResult.OK Then
            Dim _MVRImporter As New TMVRImporter()
            If Not _MVRImporter.ImportFromFile(dlg.FileName) Then
                Rentelin.Shared.TError.ShowMessage(STR_IMPORT_ERROR2, "MVR load error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)

            End If
        End If
    End Sub

    ''' <summary>
    ''' Same flow as ImportMVRFile, but it uses TglTFImport.ImportPatch on a .gltf file.
    ''' </summary>
    Public Sub ImportPatchFromglTF()
        Dim dlg As New OpenFileDialog
        dlg.Title = "Import glTF Patch"
        dlg.Filter = "glTF File|*.gltf"
        If dlg.ShowDialog = DialogResult.OK Then
            Dim glTFImport As New TglTFImport()
            If Not glTFImport.ImportPatch(dlg.FileName) Then
                Rentelin.Shared.TError.ShowMessage(STR_IMPORT_ERROR2, "MVR load error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds an atmosphere and a terrain only if the project has none of each, so a second call adds
    ''' nothing new. Both objects go into one undo action, which can also be empty.
    ''' </summary>
    Public Sub CreateEnvironment()
        Dim AddedRoots As New List(Of TNullObject)
        ' Only the 3D thread is paused while the objects are created and the terrain is filled. It
        ' is resumed before the undo action is recorded.
        ThreadSync.PauseThread_3D_Only()
        If Session.Project.AllAtmospheres.Count = 0 Then
            ' FireUndo is False here and for the terrain, so the two additions are not recorded
            ' one by one but together at the end.
            Dim atmos As TAtmosphere = AddSceneObject(GetType(TAtmosphere), False, False)
            ' The new atmosphere is flagged as changed before anything else uses it.
            atmos.AtmosphereWasChanged = True
            AddedRoots.Add(atmos)
        End If
        If Session.Project.AllTerrains.Count = 0 Then
            Dim terr As TTerrain = AddSceneObject(GetType(TTerrain), False, False)
            ' The new terrain gets a layer flagged as grass. The painter's active layer is then
            ' set to index 0 and FillLayer is called on that layer.
            Dim Grass As New TTerrainLayer(terr)
            Grass.Name = "Grass"
            Grass.IsGrass = True
            terr.Layers.Add(Grass)
            Session.V3DEngine.Toolset.TerrainTexturePainter.ActiveLayer = 0
            Session.V3DEngine.Toolset.TerrainTexturePainter.FillLayer()
            AddedRoots.Add(terr)
        End If
        ThreadSync.ResumeThread_3D_Only()
        ' ToArray of an empty list still records an action when both objects already existed.
        UndoManager.SingleActionAddObjectList("Create Environment", Session.Project.AllObjects, AddedRoots.ToArray)
    End Sub

    ''' <summary>
    ''' Writes the settings of one object to the chosen XML path through the project. Nothing is
    ''' written if the dialog is cancelled.
    ''' </summary>
    Public Sub ExportObjSettingsToFile(Obj As TNullObject)
        Dim dlg As New SaveFileDialog()
        dlg.Filter = "XML File|*.xml"
        If dlg.ShowDialog = DialogResult.OK Then
            Session.Project.ExportObjectSettingsToFile(dlg.FileName, Obj)
        End If
    End Sub

    ''' <summary>
    ''' Reverse of ExportObjSettingsToFile: applies settings read from the chosen XML file to the
    ''' given object.
    ''' </summary>
    Public Sub ImportObjSettingsFromFile(Obj As TNullObject)
        Dim dlg As New OpenFileDialog()
        dlg.Filter = "XML File|*.xml"
        If dlg.ShowDialog = DialogResult.OK Then
            Session.Project.ImportObjectSettingsFromFile(dlg.FileName, Obj)
        End If
    End Sub

    ''' <summary>
    ''' Works only when exactly one object is selected and that object is a TBoneAnimation; in any
    ''' other case it returns silently.
    ''' </summary>
    Public Sub AddAnimationToEvaluator()
        If Session.Project.SelectionManager.SelectedObjects.Count <> 1 Then
            Exit Sub
        End If
        Dim Evaluator As TNullObject = Session.Project.SelectionManager.SelectedObjects.Values(0)
        If TypeOf (Evaluator) Is TBoneAnimation Then
            Dim TargetEvaluator As TBoneAnimation = Evaluator
            Dim dlg As New OpenFileDialog()
            dlg.Multiselect = True
            If dlg.ShowDialog = DialogResult.OK Then
                For Each filename As String In dlg.FileNames
                    ' Each chosen file gets a new importer bound to the engine, so state from one
                    ' file's import does not carry over to the next.
                    Dim Importer As New TAssimpImporter
                    Importer.Init(Session.V3DEngine, True, True)
                    Importer.ImportAnimationFromFile(filename, TargetEvaluator)
                Next
            End If

        End If
    End Sub

    ''' <summary>
    ''' The dialog filter comes from the project, which lists the model formats it accepts. An undo
    ''' step is recorded only when the import returned at least one root and FireUndo is True.
    ''' </summary>
    Public Sub Import3DModellFromFile(AsChild As Boolean, Optional FireUndo As Boolean = True)
        Dim dlg As New OpenFileDialog
        dlg.Title = "Import 3D Model"
        dlg.Filter = Session.Project.GetImport3DModelDialogFilter
        If dlg.ShowDialog = DialogResult.OK Then


            ' Import3DModel returns the created root objects; an empty list means nothing was
            ' added.
            Dim AddedRoots As List(Of TNullObject) = Session.Project.Import3DModel(New FileInfo(dlg.FileName), False, False, 1)
            If AddedRoots.Count > 0 Then


                If FireUndo Then
                    UndoManager.SingleActionAddObjectList("Import 3D-Model", Session.Project.AllObjects, AddedRoots.ToArray)
                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' Creates an object of the given type by reflection, so the type needs a public parameterless
    ''' constructor. The method names the object, places it, assigns it to the active layer, adds it
    ''' to the project, makes it the only selection and returns it.
    ''' </summary>
    Public Function AddSceneObject(ObjectType As Type, AsChild As Boolean, Optional FireUndo As Boolean = True) As TNullObject
        Dim NewObj As TNullObject = Activator.CreateInstance(ObjectType)
        ' Returns Nothing without changing the project or the selection when no instance was
        ' produced.
        If NewObj Is Nothing Then
            Return Nothing
        End If
        NewObj.Init(Session.V3DEngine)
        NewObj.Name = Session.Project.GetNameForNewObject(NewObj)
        ' A new RTS camera copies the pose of the focused view's camera, but only when that view
        ' is in perspective mode. Otherwise it keeps its default pose.
        If TypeOf NewObj Is TRTSCamera AndAlso Session.V3DEngine.FocusedView IsNot Nothing Then
            Dim RView As TRenderView = Session.V3DEngine.FocusedView
            If RView.ViewMode = Defines.TViewMode.Perspective Then
                With NewObj
                    .Position = RView.Camera.Position
                    .Rotation = RView.Camera.Rotation
                End With
            End If
        End If
        ' With AsChild and exactly one selected object, the new object takes that object's
        ' ParentObjectGUID, so it is placed under the same parent as the selected object.
        If AsChild AndAlso Session.Project.SelectionManager.SelectedObjects.Count = 1 Then
            NewObj.ParentObjectGUID = Session.Project.SelectionManager.SelectedObjects.Values(0).ParentObjectGUID
        End If
        ' Both the layer object and its GUID are set, so they stay consistent with the currently
        ' active layer.
        NewObj.Layer = Session.Project.CurrentActiveLayer
        NewObj.LayerGUID = Session.Project.CurrentActiveLayer.GUID
        ' The selection is cleared before the object is added and the new object is selected after
        ' it, so it ends up as the only selected object.
        Session.Project.SelectionManager.Selection_Clear(Me, False)
        Session.Project.AddObject(NewObj)
        Session.Project.SelectionManager.Selection_Add(Me, NewObj, True)
        ' Passing False lets callers bundle several creations into one undo action, as
        ' CreateEnvironment does.
        If FireUndo Then
            UndoManager.SingleActionAddObject("Add", Session.Project.AllObjects, NewObj)
        End If
        Return NewObj
    End Function

    ''' <summary>
    ''' Optionally asks for confirmation and expands the list with children. It then deletes
    ''' everything inside one undo action while all threads are paused, removes fixtures from the
    ''' schematic, scenes, sequences and selection groups, refreshes the patch, and raises the
    ''' refresh events.
    ''' </summary>
    Private Sub DeleteNullObjects(list As List(Of TDepenceObject), InclChilds As Boolean, AskBeforeDelete As Boolean, Optional FireUndo As Boolean = True)
        If AskBeforeDelete Then
            ' The count in the question is the caller's list count before children are added.
            ' Three selected groups with many children still read "3 objects?". Any answer other
            ' than Yes aborts with no change.
            If Not TError.ShowMessage(STR_ARE_YOU_SEUR_TO_DELETE & " " & CStr(list.Count) & " " & STR_OBJECTS_, STR_DELETE, System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question) = DialogResult.Yes Then
                Return
            End If
        End If
        Dim NewList As New List(Of TDepenceObject)
        ' Each entry is followed by its children from GetAllChilds, but only when the entry is a
        ' TNullObject. Other objects add only themselves.
        If InclChilds Then
            For Each o As TDepenceObject In list
                NewList.Add(o)
                If TypeOf o Is TNullObject Then
                    Session.Project.GetAllChilds(o, NewList)
                End If
            Next
        Else
            NewList.AddRange(list)
        End If
        Dim AllFixtures As New List(Of TFixture)
        Dim AllNullObject As New List(Of TNullObject)
        ' TFixture is tested first because fixtures are also TNullObjects. A fixture therefore
        ' lands only in AllFixtures, and the keyframe-track cleanup below receives only
        ' non-fixture objects.
        For Each Obj As TDepenceObject In NewList
            If TypeOf Obj Is TFixture Then
                AllFixtures.Add(Obj)
            ElseIf TypeOf Obj Is TNullObject Then
                AllNullObject.Add(Obj)
            End If
        Next
        ' All threads stay paused through the deletion, the undo recording and the patch refresh,
        ' and are resumed only after UpdateCurrentMultiPatch.
        ThreadSync.PauseThread_All()
        UndoManager.BeginAction("Delete Objects")
        ' The project deletes the objects first, and UndoManager then records the same list inside
        ' the open action.
        Session.Project.DeleteObjects(NewList, False)
        UndoManager.DeleteObjectList(Session.Project.AllObjects, NewList.ToArray)
        Session.Project.RemoveObjectWithKeyframeTracksFromSequences(AllNullObject)
        ' The four fixture clean-ups run only when the list holds at least one fixture.
        If AllFixtures.Count > 0 Then
            Session.Project.SchematicView.RemoveFixtures(AllFixtures)
            Session.Project.RemoveFixturesFromScenes(AllFixtures)
            Session.Project.RemoveFixturesFromSequences(AllFixtures)
            Session.Project.RemoveFixturesFromSelectionGroup(AllFixtures)
        End If
        UndoManager.EndAction()
        ' The multi-patch is refreshed after the undo action is closed and before the threads
        ' resume.
        Session.Project.FixturePatchManager.UpdateCurrentMultiPatch()
        ThreadSync.ResumeThread_All()
        ' Notifications are raised only after the threads run again, so handlers see the final
        ' state.
        TEvent.Raise_DoPatchWasChanged(Me)
        TEvent.Raise_UpdateControls(Me)
        TEvent.Raise_AfterSelectionChange(Me)
        TEvent.Raise_RefreshSequencerForm(Me)
        If TGlobal.IsFixtureBuilder Then
            TEvent.Raise_AssetBuilderFixtureChanged(Me)
        End If
    End Sub

    ''' <summary>
    ''' Takes a snapshot of the current selection in a new list and passes it on with the caller's
    ''' flags.
    ''' </summary>
    Public Sub DeleteSelectedNullObjects(InclChilds As Boolean, AskBeforeDelete As Boolean, Optional FireUndo As Boolean = True)
        Dim NewList As New List(Of TDepenceObject)()
        NewList.AddRange(Session.Project.SelectionManager.SelectedObjects.Values.ToList())
        DeleteNullObjects(NewList, InclChilds, AskBeforeDelete, FireUndo)
    End Sub

    ''' <summary>
    ''' Puts the objects under a new null object placed at the project's selection center. Each
    ''' object keeps its world placement because it is moved into the group's local space. An empty
    ''' list does nothing.
    ''' </summary>
    Public Sub GroupObjects(Objects As List(Of TNullObject))
        If Objects.Count = 0 Then
            Return
        End If

        For Each Obj As TNullObject In Objects
            ' Every object must have the same parent as the first one. One mismatch shows the
            ' error and returns before any undo action is opened.
            If Obj.ParentObjectGUID <> Objects.First.ParentObjectGUID Then
                TError.ShowMessage(STR_OBJECT_CANT_GROUP, "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                Return
            End If
        Next
        UndoManager.BeginAction("Group Objects")
        Dim NewNullObject As New TNullObject
        NewNullObject.Init(Session.V3DEngine)
        NewNullObject.Name = "New Group"
        NewNullObject.ParentObjectGUID = Objects(0).ParentObjectGUID
        ' The group position comes from the project's selection center, not from the list that was
        ' passed in.
        NewNullObject.Position = Session.Project.SelectionCenter
        ' Inverting a pure translation gives a translation by the negative center. For a center of
        ' (2,0,4), a point at (3,1,4) maps to (1,1,0) relative to the group.
        Dim GroupCenterMatrix As Matrix = Matrix.Translation(NewNullObject.Position)
        GroupCenterMatrix.Invert()
        ' Old parent, position and rotation are recorded before the loop changes them, so one undo
        ' restores all three for every object.
        UndoManager.BeforePropertyChangeList(Objects, "ParentObjectGUID")
        UndoManager.BeforePropertyChangeList(Objects, "Position")
        UndoManager.BeforePropertyChangeList(Objects, "Rotation")
        For Each Obj As TNullObject In Objects
            Obj.ParentObjectGUID = NewNullObject.GUID
            Obj.BringInMatrix(GroupCenterMatrix)
        Next
        ' The scene graph is rebuilt after the reparenting and before the group itself is added to
        ' the project.
        Session.Project.UpdateSceneGraph()
        Session.Project.AddObject(NewNullObject)
        Session.Project.SelectionManager.Selection_Clear(Me, True)
        Session.Project.SelectionManager.Selection_Add(Me, NewNullObject, True)
        ' Recording the group's creation inside the same action lets a single undo remove the
        ' group and restore the original parents.
        UndoManager.AddObject(Session.Project.AllObjects, NewNullObject)
        UndoManager.EndAction()
    End Sub

    ''' <summary>
    ''' Moves every child of the group up to the group's parent. Each child keeps its world
    ''' placement because the group's world matrix is applied to it. The group is then deleted. A
    ''' group without children is left untouched and records no undo step.
    ''' </summary>
    Public Sub UnGroupObjects(Group As TNullObject)
        If Group.Childs.Count <> 0 Then
            UndoManager.BeginAction("Ungroup Objects")
            UndoManager.BeforePropertyChangeList(Group.Childs, "ParentObjectGUID")
            UndoManager.BeforePropertyChangeList(Group.Childs, "Position")
            UndoManager.BeforePropertyChangeList(Group.Childs, "Rotation")
            For Each Obj As TNullObject In Group.Childs
                Obj.ParentObjectGUID = Group.ParentObjectGUID
                ' Applying the group's world matrix turns each child's local transform into one
                ' relative to the grandparent.
                Obj.BringInMatrix(Group.WorldMatrix)
            Next
            ' The deletion is recorded before the object is actually removed from the project.
            UndoManager.DeleteObject(Session.Project.AllObjects, Group)
            Session.Project.DeleteObject(Group)
            Session.Project.UpdateSceneGraph()
            UndoManager.EndAction()
        End If
    End Sub

    Public Sub CreateAggregatXXX(Objects As List(Of TNullObject))
        Dim NewAggregation As New TFixture
        NewAggregation.Init(Session.V3DEngine)
        NewAggregation.Name = "New Module"
        NewAggregation.Modes.Add(New TFeatureMode(NewAggregation))
        NewAggregation.PatchedMode = NewAggregation.Modes(0)
        NewAggregation.DMXLine = 0
        NewAggregation.DMXAddress = 1
        ' The fixture's position is not set before this point, so the matrix is the inverse of its
        ' initial position's translation.
        Dim GroupCenterMatrix As Matrix = Matrix.Translation(NewAggregation.Position)
        GroupCenterMatrix.Invert()
        For Each Obj As TNullObject In Objects
            NewAggregation.Childs.Add(Obj)
            Obj.ParentObjectGUID = NewAggregation.GUID
            Obj.BringInMatrix(GroupCenterMatrix)
        Next
        Session.Project.UpdateSceneGraph()
        Session.Project.AddObject(NewAggregation)
        Session.Project.SelectionManager.Selection_Clear(Me, True)
        Session.Project.SelectionManager.Selection_Add(Me, NewAggregation, True)
        UndoManager.AddObject(Session.Project.AllObjects, NewAggregation)
    End Sub

    ''' <summary>
    ''' Same flow as GroupObjects, but the container is a TFixture flagged as a module. It records
    ''' the parent, position and rotation changes and the container's creation as one undo action.
    ''' </summary>
    Public Sub CreateAggregat(Objects As List(Of TNullObject))
        If Objects.Count = 0 Then
            Return
        End If

        For Each Obj As TNullObject In Objects
            If Obj.ParentObjectGUID <> Objects.First.ParentObjectGUID Then
                TError.ShowMessage(STR_OBJECT_CANT_GROUP, "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                Return
            End If
        Next

        UndoManager.BeginAction("Create Fixture Module")
        Dim NewAggregation As New TFixture
        ' The module flag is set before Init runs, and UpdateSubFixtures is called before any
        ' object has been reparented under the new fixture.
        NewAggregation.IsAggregat = True
        NewAggregation.Init(Session.V3DEngine)
        NewAggregation.Name = "Fixture Module"
        NewAggregation.ParentObjectGUID = Objects(0).ParentObjectGUID
        NewAggregation.Position = Session.Project.SelectionCenter
        NewAggregation.UpdateSubFixtures(Session.Project)
        Dim GroupCenterMatrix As Matrix = Matrix.Translation(NewAggregation.Position)
        GroupCenterMatrix.Invert()
        UndoManager.BeforePropertyChangeList(Objects, "ParentObjectGUID")
        UndoManager.BeforePropertyChangeList(Objects, "Position")
        UndoManager.BeforePropertyChangeList(Objects, "Rotation")
        For Each Obj As TNullObject In Objects
            Obj.ParentObjectGUID = NewAggregation.GUID
            Obj.BringInMatrix(GroupCenterMatrix)
        Next
        Session.Project.UpdateSceneGraph()
        Session.Project.AddObject(NewAggregation)
        Session.Project.SelectionManager.Selection_Clear(Me, True)
        Session.Project.SelectionManager.Selection_Add(Me, NewAggregation, True)
        UndoManager.AddObject(Session.Project.AllObjects, NewAggregation)
        UndoManager.EndAction()
    End Sub

    ''' <summary>
    ''' Dissolves only the fixtures whose IsAggregat flag is set; other objects in the list are
    ''' skipped. Each dissolved module gets its own undo action.
    ''' </summary>
    Public Sub DestroyAggregats(Objects As List(Of TNullObject))
        For Each Obj As TNullObject In Objects
            If TypeOf (Obj) Is TFixture AndAlso DirectCast(Obj, TFixture).IsAggregat Then
                DestroyAggregat(Obj)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Mirrors UnGroupObjects for a module: children move to the module's parent, keep their world
    ''' placement through its world matrix, and the module is deleted. A module without children is
    ''' left as it is.
    ''' </summary>
    Private Sub DestroyAggregat(Obj As TFixture)
        If Obj.Childs.Count <> 0 Then
            UndoManager.BeginAction("Destroy Fixture Module")
            UndoManager.BeforePropertyChangeList(Obj.Childs, "ParentObjectGUID")
            UndoManager.BeforePropertyChangeList(Obj.Childs, "Position")
            UndoManager.BeforePropertyChangeList(Obj.Childs, "Rotation")
            For Each SubObj As TNullObject In Obj.Childs
                SubObj.ParentObjectGUID = Obj.ParentObjectGUID
                SubObj.BringInMatrix(Obj.WorldMatrix)
            Next
            UndoManager.DeleteObject(Session.Project.AllObjects, Obj)
            Session.Project.DeleteObject(Obj)
            Session.Project.UpdateSceneGraph()
            UndoManager.EndAction()
        End If
    End Sub

    ''' <summary>
    ''' Needs exactly one selected object, which is exported together with whatever the package
    ''' export takes from it.
    ''' </summary>
    Public Sub ExportSelectedToPackage()
        If Session.Project.SelectionManager.SelectedObjects.Count <> 1 Then
            Return
        End If
        Dim dlg As New SaveFileDialog
        dlg.Filter = "Depence Package|*.DePack"
        If dlg.ShowDialog = DialogResult.OK Then
            ExportObjectToPackage(New FileInfo(dlg.FileName), Session.Project.SelectionManager.SelectedObjects.Values(0))
        End If
    End Sub

    ''' <summary>
    ''' Writes the object into a package file. A thumbnail of the focused view is saved as thumb.png
    ''' in the package's temp folder first. Without a focused view, this method creates no
    ''' thumbnail.
    ''' </summary>
    Public Sub ExportObjectToPackage(fileInfo_0 As FileInfo, TopMostObject As TNullObject)
        Dim Package As New TPackageFile(Session.V3DEngine)
        Package.PackageInfo.PackageType = PackageType.Object
        Package.PackageInfo.AssetName = TopMostObject.Name
        Dim thumbFile As New FileInfo(Path.Combine(Package.TempPath.FullName, "thumb.png"))
        If Session.V3DEngine.FocusedView IsNot Nothing Then
            Session.V3DEngine.FocusedView.SaveRectangularThumbnailScreenshot(thumbFile)
        End If
        ' Only the export itself runs with all threads paused; the screenshot is taken before the
        ' pause.
        ThreadSync.PauseThread_All()
        Package.ExportObject(TopMostObject, fileInfo_0.FullName, False)
        ThreadSync.ResumeThread_All()
    End Sub

    ''' <summary>
    ''' Imports the objects of a chosen package while all threads are paused. They are added to the
    ''' project only when the import returned a non-empty list.
    ''' </summary>
    Public Sub ImportFromPackage()
        Dim dlg As New OpenFileDialog
        dlg.Filter = "Depence Package|*.DePack"
        If dlg.ShowDialog = DialogResult.OK Then

            ThreadSync.PauseThread_All()
            Dim Pack As New TPackageFile(Session.V3DEngine)
            Dim NewObjects As List(Of TNullObject) = Pack.ImportObjectFromFile(dlg.FileName, False)
            If NewObjects IsNot Nothing AndAlso NewObjects.Count > 0 Then
                Session.Project.AddObjects(NewObjects)
            End If
            ThreadSync.ResumeThread_All()
        End If
    End Sub


    ''' <summary>
    ''' Saves the builder's fixture into the given file. An existing file is first renamed to the
    ''' same path with the extension replaced by .bak, for example lamp.pack becomes lamp.bak. A
    ''' file without an extension just gets .bak appended.
    ''' </summary>
    Public Sub FixtureBuilder_SaveFixture(File As FileInfo)
        Dim NewFile As New FileInfo(Left(File.FullName, File.FullName.Length - File.Extension.Length) & ".bak")
        'Original File backupt nach .bak umbenennen
        Try
            ' If the rename throws, the save is abandoned before anything is written.
            If File.Exists Then
                Rename(File.FullName, NewFile.FullName)
            End If
        Catch
            MsgBox(STR_CANT_RENAME_FILE)
            Exit Sub
        End Try

        ' Exports the project's first fixture. If the project has no fixture, AllFixtures(0)
        ' throws, the Catch resumes the threads and shows the save error, and the .bak file stays
        ' in place.
        Try
            ThreadSync.PauseThread_All()
            Dim Pack As New TPackageFile(Session.V3DEngine)
            Pack.PackageInfo = Session.CurrentAssetPackageInfo
            Pack.PackageInfo.PackageType = PackageType.Asset
            If Session.CurrentAsset IsNot Nothing Then
                ' The library GUID comes from the current asset when there is one, and the
                ' exported fixture is then stamped with the package's GUID.
                Pack.PackageInfo.LibraryGUID = Session.CurrentAsset.LibraryGUID
            End If
            Session.Project.AllFixtures(0).LibraryGuid = Pack.PackageInfo.LibraryGUID
            ' The start address is set to 0 only for the export and set back to 1 afterwards. The
            ' line stays 0 in both cases, which matches the values FixtureBuilder_LoadFixture
            ' assigns.
            Session.Project.AllFixtures(0).DMXStartAddr = 0
            Session.Project.AllFixtures(0).DMXLine = 0
            Pack.ExportObject(Session.Project.AllFixtures(0), File.FullName, True)
            Session.Project.AllFixtures(0).DMXStartAddr = 1
            Session.Project.AllFixtures(0).DMXLine = 0
            Pack = Nothing
            ThreadSync.ResumeThread_All()
        Catch
            ' Threads are resumed in this path too, so a failed export does not leave them paused.
            ThreadSync.ResumeThread_All()
            MsgBox(STR_SAVE_ERROR)
            Exit Sub
        End Try
        ' The backup is deleted only after a successful export.
        If NewFile.Exists Then
            NewFile.Delete()
        End If
    End Sub

    ''' <summary>
    ''' Saves a model package. Unlike the fixture save, an existing target file is deleted without a
    ''' backup. A thumbnail with a dedicated background is taken when a view has focus, and the
    ''' first root object of the project is exported.
    ''' </summary>
    Public Sub ModelBuilder_SaveModel(File As FileInfo)
        Try
            If File.Exists Then
                File.Delete()
            End If
        Catch
            MsgBox(STR_CANT_DELETE_FILE)
            Exit Sub
        End Try
        Dim Pack As New TPackageFile(Session.V3DEngine)
        Pack.PackageInfo = Session.CurrentAssetPackageInfo
        Pack.PackageInfo.PackageType = PackageType.Model
        If Session.CurrentAsset IsNot Nothing Then
            Pack.PackageInfo.LibraryGUID = Session.CurrentAsset.LibraryGUID
        End If
        Dim thumbFile As New FileInfo(Path.Combine(Pack.TempPath.FullName, "thumb.png"))
        If Session.V3DEngine.FocusedView IsNot Nothing Then
            Dim obj As TMain3DRenderPath = Session.V3DEngine.FocusedView.RenderPath
            Dim rView As TRenderView = Session.V3DEngine.FocusedView
            ' 1/(H/W)*100 equals W/H*100; an 800x600 view gives 133.33. The offset is (H-W)/2*100,
            ' which is -10000 for the same view.
            Dim myImageAspectRatio As Single = 1 / (rView.Height / rView.Width) * 100
            Dim myImageAspectDiff As Single = ((rView.Height - rView.Width) / 2) * 100
            obj.MySettings.BackgroundOffsetX = myImageAspectDiff
            obj.MySettings.BackgroundScaleX = myImageAspectRatio
            obj.MySettings.BackgroundTexture = Session.V3DEngine.ThumbBackground
            Session.V3DEngine.FocusedView.SaveRectangularThumbnailScreenshot(thumbFile)
            ' The background texture is cleared right after the screenshot, so it appears only in
            ' the thumbnail.
            obj.MySettings.BackgroundTexture = Nothing
        End If
        Pack.ExportObject(Session.Project.GetRootObjects(0), File.FullName, False)
        Pack = Nothing
    End Sub

    ''' <summary>
    ''' Saves a material package. It needs a focused view, because the thumbnail is rendered there.
    ''' With no focused view, only a message is shown, before the existing file is touched.
    ''' </summary>
    Public Sub MaterialBuider_SaveMaterial(File As FileInfo, Material As IMaterial)
        Dim rView As TRenderView = Session.V3DEngine.FocusedView
        If rView Is Nothing Then
            MsgBox(STR_NO_ACTIVE_VIEW)
            Return
        End If
        Try
            If File.Exists Then
                File.Delete()
            End If
        Catch
            MsgBox(STR_CANT_DELETE_FILE)
            Exit Sub
        End Try
        Dim Pack As New TPackageFile(Session.V3DEngine)
        Pack.PackageInfo = Session.CurrentAssetPackageInfo
        Pack.PackageInfo.PackageType = PackageType.Material
        If Session.CurrentAsset IsNot Nothing Then
            Pack.PackageInfo.LibraryGUID = Session.CurrentAsset.LibraryGUID
        End If
        Dim renderPath As TMain3DRenderPath = rView.RenderPath
        ' The preview background is set with a low image alpha of 5 and the same aspect-based
        ' offset and scale as in ModelBuilder_SaveModel.
        renderPath.MySettings.BackgroundTexture = Session.V3DEngine.PreviewBackground

        Dim myImageAspectRatio As Single = 1 / (rView.Height / rView.Width) * 100
        Dim myImageAspectDiff As Single = ((rView.Height - rView.Width) / 2) * 100
        renderPath.MySettings.BackgroundImageAlpha = 5
        renderPath.MySettings.BackgroundOffsetX = myImageAspectDiff
        renderPath.MySettings.BackgroundScaleX = myImageAspectRatio

        ' The mapping mode is saved and restored only for PBR materials, which are switched to
        ' UV_Projected2 just for the screenshot.
        Dim OldMappingMode As TextureMapping
        If TypeOf (Material) Is TPBRMaterial Then
            OldMappingMode = DirectCast(Material, TPBRMaterial).MappingMode
            DirectCast(Material, TPBRMaterial).MappingMode = TextureMapping.UV_Projected2
        End If

        Dim thumbFile As New FileInfo(Path.Combine(Pack.TempPath.FullName, "thumb.png"))
        rView.SaveRectangularThumbnailScreenshot(thumbFile)

        If TypeOf (Material) Is TPBRMaterial Then
            DirectCast(Material, TPBRMaterial).MappingMode = OldMappingMode
        End If


        Pack.ExportMaterialToPackage(Material, File.FullName)
        ' The background is reset after the package is written, not right after the screenshot as
        ' in ModelBuilder_SaveModel.
        renderPath.MySettings.BackgroundTexture = Nothing
        Pack = Nothing
    End Sub

    Public Sub FixtureBuilder_LoadFixture(File As FileInfo)
        Dim Pack As New TPackageFile(Session.V3DEngine)
        Pack.PackageInfo.PackageType = PackageType.Asset
        Dim NewObjects As List(Of TNullObject) = Pack.ImportObjectFromFile(File.FullName, False)
        Dim NewFixture As TNullObject = Nothing
        If NewObjects IsNot Nothing AndAlso NewObjects.Count > 0 Then
            NewFixture = NewObjects(0)
            Session.Project.AddObjects(NewObjects)
        End If
        If NewFixture IsNot Nothing AndAlso TypeOf NewFixture Is TFixture Then
            Dim FNew As TFixture = NewFixture
            FNew.DMXLine = 0
            FNew.DMXStartAddr = 1
            Session.CurrentFixture = FNew
        End If
    End Sub


    ''' <summary>
    ''' The dialog supplies a count, three offsets and whether the offsets are a total length
    ''' (RadioButton2). Without the dialog, a single copy is placed at the origin.
    ''' </summary>
    Public Sub AddAssetToProject(AssetTemplate As TNullObject, ShowDialog As Boolean)
        If ShowDialog Then
            Dim dlg As New Depence_2.frmAddObjects
            If dlg.ShowDialog(Core.MainForm) = System.Windows.Forms.DialogResult.OK Then
                Add_AddObject(AssetTemplate, dlg.numObjects.Value, dlg.InputLabel_0.Value, dlg.InputLabel_1.Value, dlg.InputLabel_2.Value, dlg.RadioButton2.Checked)
            End If
        Else
            Add_AddObject(AssetTemplate, 1, 0, 0, 0, False)
        End If
    End Sub

    ''' <summary>
    ''' Duplicates the template ObjCount times, places and numbers each new root, adds everything as
    ''' one undo action, and for fixtures also patches them, may build a selection group, and
    ''' selects them.
    ''' </summary>
    Private Sub Add_AddObject(RootObject As TNullObject, ObjCount As Integer, kox As Single, koy As Single, koz As Single, SetAsLength As Boolean)
        Dim AllAddedRoots As New List(Of TNullObject)
        Dim x As Single = 0, y As Single = 0, z As Single = 0
        Session.Project.SelectionManager.Selection_Clear(Me, False)
        Dim CreatedRoots As New List(Of TNullObject)
        For i As Integer = 0 To ObjCount - 1
            Dim AddedRoots As List(Of TNullObject) = Session.Project.DuplicateObject(RootObject)
            If AddedRoots.Count > 0 Then
                ' Only the first returned object is positioned and numbered; SelectionIndex counts
                ' from 1.
                AddedRoots(0).Position = New Vector3(x, y, z)
                AddedRoots(0).SelectionIndex = i + 1
                AddedRoots(0).Layer = Session.Project.CurrentActiveLayer
                AddedRoots(0).LayerGUID = Session.Project.CurrentActiveLayer.GUID
                CreatedRoots.Add(AddedRoots(0))
            End If
            AllAddedRoots.AddRange(AddedRoots)
            ' In step mode each copy is offset by the full value, so a count of 4 with an X of 8
            ' gives 0, 8, 16, 24. In length mode the total is divided by the count, giving 0, 2,
            ' 4, 6 for the same input.
            If SetAsLength = False Then
                x += kox
                y += koy
                z += koz
            Else
                x = kox / ObjCount * (i + 1)
                y = koy / ObjCount * (i + 1)
                z = koz / ObjCount * (i + 1)
            End If
        Next
        ' All duplicated objects are added in one call and recorded as one undo action.
        Session.Project.AddObjects(AllAddedRoots)
        UndoManager.SingleActionAddObjectList("Add Asset", Session.Project.AllObjects, AllAddedRoots.ToArray)
        ' The fixture branch runs only for a fixture template with a positive count. Sub-fixtures
        ' are refreshed before AutoPatch is given the new fixtures.
        If TypeOf (RootObject) Is TFixture And ObjCount > 0 Then
            Dim AllFixtures As New List(Of V3D.Objects.TFixture)
            For Each Obj As TNullObject In CreatedRoots
                If TypeOf Obj Is TFixture Then
                    Dim Fix As TFixture = Obj
                    Fix.UpdateSubFixtures(Session.Project)
                    AllFixtures.Add(Fix)
                End If
            Next
            Session.Project.FixturePatchManager.AutoPatch(AllFixtures, 0, 1, 0, 101, True)
            ' A group named "All " plus the template name is created only for more than one copy.
            ' It is recorded as its own undo action, separate from "Add Asset".
            If ObjCount > 1 Then
                Dim NewGroup As TSelectionGroup = TSelectionGroup.CreateGroupFromFixtures(AllFixtures)
                ' Returning here also skips the selection update and the builder event below.
                If NewGroup Is Nothing Then
                    Return
                End If
                NewGroup.Name = "All " & RootObject.Name
                Session.Project.SelectionGroups.Add(NewGroup)
                UndoManager.BeginAction("Add SelectionGroup")
                UndoManager.AddObject(Session.Project.SelectionGroups, NewGroup)
                UndoManager.EndAction()
                Session.Project.SelectionGroup_CreateHirachie()
                TEvent.Raise_AfterSelectionGroupListChanged(Me)
            End If
            ' The created roots replace the selection, and then the default selection index and
            ' panorama are refreshed.
            Session.Project.SelectionManager.Selection_Clear(Me, False)
            Session.Project.SelectionManager.Selection_Add(Me, CreatedRoots, True)
            Session.Project.SelectionManager.SetDefaultSelectionIndex()
            Session.Project.SelectionManager.UpdatePanorama()
        End If
        If TGlobal.IsFixtureBuilder Then
            TEvent.Raise_AssetBuilderFixtureChanged(Me)
        End If
    End Sub

    ''' <summary>
    ''' Without the dialog, one copy is made with zero offset. In length mode each dialog value is
    ''' divided by the count, so a count of 4 with an X of 8 gives a step of 2 per copy.
    ''' </summary>
    Public Sub DuplicateObject(SelectedObjects As List(Of TNullObject), ShowDialog As Boolean)
        Dim count As Integer = 1
        Dim dList As New Vector3(0)
        Dim phase As New Vector3(0)
        If ShowDialog Then
            Dim dlg As New Depence_2.frmAddObjects()
            dlg.Text = "Duplicate"
            If dlg.ShowDialog <> DialogResult.OK Then
                Return
            End If
            count = dlg.numObjects.Value
            If dlg.RadioButton2.Checked Then
                dList = New Vector3(dlg.InputLabel_0.Value / count, dlg.InputLabel_1.Value / count, dlg.InputLabel_2.Value / count)
            Else
                dList = New Vector3(dlg.InputLabel_0.Value, dlg.InputLabel_1.Value, dlg.InputLabel_2.Value)
            End If
            phase = dList
        End If
        ' The offset vector is passed to the project's DuplicateSelection together with the count.
        Session.Project.DuplicateSelection(count, phase, False)

        TEvent.Raise_DoPatchWasChanged(Me)
        TEvent.Raise_AfterSelectionChange(Me)
    End Sub

    ''' <summary>
    ''' Runs the core menu command and then registers a new render window with the screen manager.
    ''' </summary>
    Public Sub AddNew3DView()
        TCommand.Do(TCommand.TCommandTypes.Core, "frmMain.MenuForm_Click_NewView")

        Session.ScreenManager.AddWindow(New Depence_2.frmScreen_RenderWindow)

    End Sub

    Public Sub SelectUndoRedoIndex(Index As Integer)
        TCommand.Do(TCommand.TCommandTypes.Core, "frmMain.MenuForm_Click_ComboUndoRedo")
    End Sub

    ''' <summary>
    ''' Runs the core command and then undoes only while an undo step is available. World matrices
    ''' are updated and the events are raised even when nothing was undone.
    ''' </summary>
    Public Sub DoUndo()
        TCommand.Do(TCommand.TCommandTypes.Core, "frmMain.MenuForm_Click_Undo")
        If UndoManager.UndoButtonEnabled Then
            ' The action text is read before Undo runs, so the message names the step that is
            ' being undone.
            Session.V3DEngine.ShowUserMessage("Undo: " & UndoManager.NextUndoActionText, System.Drawing.SystemColors.Highlight)
            UndoManager.Undo()
        End If
        Session.Project.UpdateAllWorldMatrix()
        TEvent.Raise_EditorUpdateSelectionCenter(Me)
        TEvent.Raise_AfterChangeObjectList(Me)
        TEvent.Raise_UpdateControls(Me)
        TEvent.Raise_DoPatchWasChanged(Me)
    End Sub

    ''' <summary>
    ''' Mirror of DoUndo for the redo stack, with the same refresh sequence afterwards.
    ''' </summary>
    Public Sub DoRedo()
        TCommand.Do(TCommand.TCommandTypes.Core, "frmMain.MenuForm_Click_Redo")
        If UndoManager.RedoButtonEnabled Then
            Session.V3DEngine.ShowUserMessage("Redo: " & UndoManager.NextRedoActionText, System.Drawing.SystemColors.Highlight)
            UndoManager.Redo()
        End If
        Session.Project.UpdateAllWorldMatrix()
        TEvent.Raise_EditorUpdateSelectionCenter(Me)
        TEvent.Raise_AfterChangeObjectList(Me)
        TEvent.Raise_UpdateControls(Me)
        TEvent.Raise_DoPatchWasChanged(Me)
    End Sub

    Public Sub SetWorldSpace(v As Boolean)
        Session.V3DEngine.Toolset.WorldSpace = v
    End Sub

    ''' <summary>
    ''' Each tool switch follows the same order: set the tool type, raise ShowToolSetting with a
    ''' settings control or Nothing to clear the panel, then raise ToolWasChanged with the new type.
    ''' </summary>
    Public Sub SelectPivot_Scale()
        Session.V3DEngine.Toolset.CurrentToolType = TToolType.Scale
        TEvent.Raise_ShowToolSetting(Me, Nothing)
        TEvent.Raise_ToolWasChanged(Me, Session.V3DEngine.Toolset.CurrentToolType)
    End Sub

    Public Sub SelectPivot_Move()
        Session.V3DEngine.Toolset.CurrentToolType = TToolType.Move
        TEvent.Raise_ShowToolSetting(Me, Nothing)
        TEvent.Raise_ToolWasChanged(Me, Session.V3DEngine.Toolset.CurrentToolType)
    End Sub

    Public Sub SelectPivot_Rotate()
        Session.V3DEngine.Toolset.CurrentToolType = TToolType.Rotate
        TEvent.Raise_ShowToolSetting(Me, Nothing)
        TEvent.Raise_ToolWasChanged(Me, Session.V3DEngine.Toolset.CurrentToolType)
    End Sub

    Public Sub AutoconnectFixtures()
        Session.Project.AutoConnectFixtures(True)
    End Sub

    Public Sub DisconnectSelectedFixtures()
        Session.Project.DisconnectSelectedFixtures(True)
    End Sub

    Public Sub ArrangeSelectedObjects()
        Dim Control As New ArrangeTool
        Control.Name = "Arrange"
        TEvent.Raise_ShowToolSetting(Me, Control)
    End Sub

    Public Sub SelectTerrainTool()
        ' The masked comparison is true only when the Terrains bit is set, whatever other module
        ' bits are present. Without it, the missing-module dialog appears and the Move tool is
        ' selected instead.
        If (D2Dng.Modules And Modules.Terrains) = Modules.Terrains Then
            Session.V3DEngine.Toolset.CurrentToolType = TToolType.TerrainTool
            Dim Settings As New TerrainSurfaceTool(Session.V3DEngine.Toolset.TerrainTool)
            Settings.Name = "Terrain Surface"
            TEvent.Raise_ShowToolSetting(Me, Settings)
            TEvent.Raise_ToolWasChanged(Me, Session.V3DEngine.Toolset.CurrentToolType)
        Else
            dlgMissingModule.ShowMe(Core.MainForm, Modules.Terrains)
            SelectPivot_Move()
        End If
    End Sub

    Public Sub SelectTerrainPainterTool()
        If (D2Dng.Modules And Modules.Terrains) = Modules.Terrains Then
            Session.V3DEngine.Toolset.CurrentToolType = TToolType.TerrainTexturePainter
            Dim Settings As New TerrainTexturingTool(Session.V3DEngine.Toolset.TerrainTexturePainter)
            Settings.Name = "Terrain Painter"
            TEvent.Raise_ShowToolSetting(Me, Settings)
            TEvent.Raise_ToolWasChanged(Me, Session.V3DEngine.Toolset.CurrentToolType)
        Else
            dlgMissingModule.ShowMe(Core.MainForm, Modules.Terrains)
            SelectPivot_Move()
        End If
    End Sub

    Public Sub SelectTerrainMeshPainter()
        If (D2Dng.Modules And Modules.Terrains) = Modules.Terrains Then
            Session.V3DEngine.Toolset.CurrentToolType = TToolType.TerrainMeshPainter
            ' The settings control wraps the toolset's own tool instance, so changes made in the
            ' panel act on the active tool.
            Dim Settings As New TerrainMeshPainterTool(Session.V3DEngine.Toolset.TerrainMeshPainter)
            Settings.Name = "Mesh Painter"
            TEvent.Raise_ShowToolSetting(Me, Settings)
            TEvent.Raise_ToolWasChanged(Me, Session.V3DEngine.Toolset.CurrentToolType)
        Else
            dlgMissingModule.ShowMe(Core.MainForm, Modules.Terrains)
            SelectPivot_Move()
        End If
    End Sub

    Public Sub FixtureHangTool()
        Session.V3DEngine.Toolset.CurrentToolType = TToolType.FixtureHangTool
        Dim Settings As New FixtureHangTool(Session.V3DEngine.Toolset.FixtureHangTool)
        Settings.Name = "Fixture Hang"
        TEvent.Raise_ShowToolSetting(Me, Settings)
        TEvent.Raise_ToolWasChanged(Me, Session.V3DEngine.Toolset.CurrentToolType)
    End Sub

    Public Sub FrontalMappingTool()
        Session.V3DEngine.Toolset.CurrentToolType = TToolType.FrontalMappingTool
        Dim Settings As New FrontalMappingTool(Session.V3DEngine.Toolset.FrontalMappingTool)
        Settings.Name = "Frontal UV Mapping"
        TEvent.Raise_ShowToolSetting(Me, Settings)
        TEvent.Raise_ToolWasChanged(Me, Session.V3DEngine.Toolset.CurrentToolType)
    End Sub

    ''' <summary>
    ''' Both the settings panel and the external-object display are cleared before the tool type
    ''' changes.
    ''' </summary>
    Public Sub SelectSplineTool()
        TEvent.Raise_ShowToolSetting(Me, Nothing)
        TEvent.Raise_DisplayExternalObjectInSettings(Me, Nothing, True)
        Session.V3DEngine.Toolset.CurrentToolType = TToolType.SplineTool
        TEvent.Raise_ToolWasChanged(Me, Session.V3DEngine.Toolset.CurrentToolType)
    End Sub

    ''' <summary>
    ''' The placement tools all share one PlacementTool; ObjType decides which spline type the next
    ''' placement creates.
    ''' </summary>
    Public Sub PlaceCircle()
        Session.V3DEngine.Toolset.CurrentToolType = TToolType.PlaceCircle
        Session.V3DEngine.Toolset.PlacementTool.ObjType = GetType(TCircleSpline)
        TEvent.Raise_ShowToolSetting(Me, Nothing)
        TEvent.Raise_ToolWasChanged(Me, Session.V3DEngine.Toolset.CurrentToolType)
    End Sub

    Public Sub PlaceRectangle()
        Session.V3DEngine.Toolset.CurrentToolType = TToolType.PlaceRectangle
        Session.V3DEngine.Toolset.PlacementTool.ObjType = GetType(TRectangleSpline)
        TEvent.Raise_ShowToolSetting(Me, Nothing)
        TEvent.Raise_ToolWasChanged(Me, Session.V3DEngine.Toolset.CurrentToolType)
    End Sub

    Public Sub PlaceStar()
        Session.V3DEngine.Toolset.CurrentToolType = TToolType.PlaceStar
        Session.V3DEngine.Toolset.PlacementTool.ObjType = GetType(TStarSpline)
        TEvent.Raise_ShowToolSetting(Me, Nothing)
        TEvent.Raise_ToolWasChanged(Me, Session.V3DEngine.Toolset.CurrentToolType)
    End Sub

    Public Sub PlaceFormulaSpline()
        Session.V3DEngine.Toolset.CurrentToolType = TToolType.PlaceFormulaSpline
        Session.V3DEngine.Toolset.PlacementTool.ObjType = GetType(TFormulaSpline)
        TEvent.Raise_ShowToolSetting(Me, Nothing)
        TEvent.Raise_ToolWasChanged(Me, Session.V3DEngine.Toolset.CurrentToolType)
    End Sub

    Public Sub HotTrackTool()
        Session.V3DEngine.Toolset.CurrentToolType = TToolType.HotTrack
        TEvent.Raise_ShowToolSetting(Me, Nothing)
        TEvent.Raise_ToolWasChanged(Me, Session.V3DEngine.Toolset.CurrentToolType)
    End Sub

    ''' <summary>
    ''' Frames the selection's bounding box with the focused view's camera, but only if a view has
    ''' focus and at least one object is selected.
    ''' </summary>
    Public Sub LocateSelectedObject()
        If Session.V3DEngine.FocusedView IsNot Nothing AndAlso Session.V3DEngine.MyProject.SelectionManager.SelectedObjects.Count > 0 Then
            Dim MySelBoundingBox As BoundingBox = Session.V3DEngine.FocusedView.Editor.GetSelectionBoundingBox
            Session.V3DEngine.FocusedView.Camera.LocateBoundingBox(MySelBoundingBox)
        End If
    End Sub

    ''' <summary>
    ''' Without a view, the distributor is created at the origin. With one, it goes to the 3D point
    ''' that the camera computes for the last mouse-down position.
    ''' </summary>
    Public Sub AddDistributor(ConnectorType As Type, Optional View As TRenderView = Nothing)
        Dim pos As Vector3 = SlimDX.Vector3.Zero
        If View IsNot Nothing Then
            Dim MousePos As Vector2 = View.LastMouseDownPos
            pos = View.Camera.GetMouse3D(MousePos, SlimDX.Vector3.Zero, False)
        End If
        Session.Project.AddDistributor(ConnectorType, pos)
    End Sub

    Public Sub CleanUpProjectRessources()
        Session.Project.CleanupRessources(False)
    End Sub

    ''' <summary>
    ''' Handler for ArrangeOnSplineEditorRequest. The arrange panel is shown first, and then its
    ''' controls are switched to index 3 and bound to the spline before ArrangeBySpline runs on the
    ''' given objects.
    ''' </summary>
    Public Sub ArrangeObjectsOnSplineExternal(Objects As List(Of TNullObject), Spline As TSpline3D)
        Dim Owner As New ArrangeTool
        Owner.Name = "Arrange"
        TEvent.Raise_ShowToolSetting(Me, Owner)
        Owner.SnButtonGroup1.SelectedIndex = 3
        Owner.MySpline = Spline
        Owner.edSpline.Text = Spline.Name
        Owner.cbRealtimeSpline.Checked = True
        Owner.TabControl1.SelectedIndex = 3
        Owner.ArrangeBySpline(Objects)
    End Sub

    ''' <summary>
    ''' Selects the first atmosphere. If there is none, the user is asked, and a Yes creates one
    ''' through AddSceneObject with an undo step. A No leaves the selection unchanged.
    ''' </summary>
    Public Sub SelectAtmosphere()
        Dim MyAtmosphere As TAtmosphere = Nothing
        If Session.Project.AllAtmospheres.Count = 0 Then
            If XtraMessageBox.Show(STR_CMB_CREATE_ATMOS_01, STR_CMB_CREATE_ATMOS_02, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                MyAtmosphere = AddSceneObject(GetType(TAtmosphere), True, True)
            End If
        Else
            MyAtmosphere = Session.Project.AllAtmospheres.First()
        End If

        If MyAtmosphere IsNot Nothing Then
            Session.Project.SelectionManager.Selection_Clear(Me, True)
            Session.Project.SelectionManager.Selection_Add(Me, MyAtmosphere, True)
        End If
    End Sub

    ''' <summary>
    ''' Requires the Terrains module bit; the screenshot dialog is then shown without blocking the
    ''' main form.
    ''' </summary>
    Public Sub SaveScreenShot()
        If (D2Dng.Modules And Modules.Terrains) = Modules.Terrains Then
            Dim dlg As New dlgScreenshot()
            dlg.Show(Core.MainForm)
        Else
            dlgMissingModule.ShowMe(Core.MainForm, Modules.Terrains)
        End If
    End Sub

    ''' <summary>
    ''' Builds one menu item per group of the selected objects; clicking an item replaces the
    ''' selection with its group. Non-recursive mode also takes in each selected object's child
    ''' fixtures. Fixtures are keyed by name, plus mode and manufacturer when patched, and other
    ''' objects by their type name. Recursive mode keys every descendant and the object itself by
    ''' its class name.
    ''' </summary>
    Public Function GetFilterSelectionToolStripItems(Optional Rekursive As Boolean = False) As List(Of ToolStripItem)
        Dim SelEvaluator As New List(Of TNullObject)
        SelEvaluator.AddRange(Session.Project.SelectionManager.SelectedObjects.Values)

        Dim GroupDict As New Dictionary(Of String, List(Of TNullObject))
        If Rekursive = False Then

            For Each obj As TNullObject In Session.Project.SelectionManager.SelectedObjects.Values
                If TypeOf obj Is TNullObject Then
                    Dim AllChilds As List(Of TFixture) = obj.GetChildFixtures(False)

                    If AllChilds.Count > 0 Then
                        SelEvaluator.AddRange(AllChilds)
                    End If
                End If
            Next
            For Each sel As TNullObject In SelEvaluator

                Dim Desc As String = sel.ObjectTypeName

                If TypeOf sel Is TFixture Then
                    Dim fix As TFixture = sel
                    Desc = fix.Name
                    If fix.PatchedMode IsNot Nothing Then
                        ' A patched fixture named "Spot 1" with mode "Mode A" from "Maker" gets
                        ' the key "Spot 1   { Mode A  / Maker }", so only fixtures with the same
                        ' name share an entry.
                        Desc &= "   { " & fix.PatchedMode.Name & "  / " & fix.Manufacturer & " }"
                    End If
                End If
                If GroupDict.ContainsKey(Desc) = False Then
                    GroupDict.Add(Desc, New List(Of TNullObject))
                End If
                GroupDict(Desc).Add(sel)
            Next
        Else
            ' Recursive mode uses only the selection. An object that is also a descendant of
            ' another selected object is listed twice in its group.
            For Each Obj As TNullObject In SelEvaluator
                Dim AllChilds As New List(Of TNullObject)
                Obj.GetAllChildsRecursive(AllChilds, False)
                AllChilds.Add(Obj)
                For Each o As TNullObject In AllChilds

                    Dim Desc As String = o.GetType.Name
                    If GroupDict.ContainsKey(Desc) = False Then
                        GroupDict.Add(Desc, New List(Of TNullObject))
                    End If
                    GroupDict(Desc).Add(o)
                Next
            Next
        End If
        Dim AllItems As New List(Of ToolStripItem)
        For Each Key As String In GroupDict.Keys
            Dim itm As New ToolStripMenuItem()
            itm.Text = Key
            itm.Tag = GroupDict(Key)
            ' Every list holds at least one object, because it is created just before its first
            ' Add.
            Dim obj As TNullObject = GroupDict(Key).First
            itm.Image = ObjectImages.GetImageForType(obj.GetType)
            AddHandler itm.Click, AddressOf itm_Click
            AllItems.Add(itm)
        Next
        Return AllItems
    End Function

    ''' <summary>
    ''' Lists each distinct feature mode of the selected fixtures once, keyed by its GUID. The item
    ''' text shows the mode and its channel count, for example "Mode A  { 12 Chan. }", and the Tag
    ''' carries the GUID string.
    ''' </summary>
    Public Function GetFilterFixtureModesToolStripItems() As List(Of ToolStripItem)
        Dim SelEvaluator As New List(Of TNullObject)
        SelEvaluator.AddRange(Session.Project.SelectionManager.SelectedObjects.Values)
        Dim AllModes As New Dictionary(Of String, TFeatureMode)
        For Each Obj As TNullObject In SelEvaluator
            If TypeOf Obj Is TFixture Then
                Dim fix As TFixture = Obj
                For Each m As TFeatureMode In fix.Modes
                    If AllModes.ContainsKey(m.GUID) = False Then
                        AllModes.Add(m.GUID, m)
                    End If
                Next
            End If
        Next
        Dim AllItems As New List(Of ToolStripItem)
        For Each Key As String In AllModes.Keys
            Dim fm As TFeatureMode = Nothing
            AllModes.TryGetValue(Key, fm)
            If fm IsNot Nothing Then
                Dim itm As New ToolStripMenuItem()
                Dim chc As Integer = fm.GetChannelCount
                itm.Text = fm.ToString & "  { " & chc & " Chan. }"
                itm.Tag = fm.GUID
                AddHandler itm.Click, AddressOf itm_Click_ModesOnly
                AllItems.Add(itm)
            End If
        Next
        Return AllItems
    End Function

    Private Sub itm_Click(sender As Object, e As EventArgs)
        Session.Project.SelectionManager.Selection_Clear(Me, False)
        ' The item's Tag is the list that was built for its group in
        ' GetFilterSelectionToolStripItems.
        Dim SelList As List(Of TNullObject) = CType(sender, ToolStripMenuItem).Tag
        Session.Project.SelectionManager.Selection_Add(Me, SelList, True)
    End Sub

    ''' <summary>
    ''' Switches every post-selected fixture that owns the clicked mode to that mode. Fixtures
    ''' without the mode are not changed. If none match, nothing happens.
    ''' </summary>
    Private Sub itm_Click_ModesOnly(sender As Object, e As EventArgs)

        ' Tag is read late-bound and holds the GUID string set in
        ' GetFilterFixtureModesToolStripItems.
        Dim ModeGUID As String = sender.tag
        Dim Source As List(Of TFixture) = Session.Project.SelectionManager.PostSelectedFixtures.Values.ToList()
        Dim NewFixtures As New List(Of TFixture)
        Dim NewModeIndex As Integer = -1
        Dim NewMode As Guid = Guid.Empty
        For Each Fix As TFixture In Source
            For Each m As TFeatureMode In Fix.Modes
                If m.GUID = ModeGUID Then
                    NewFixtures.Add(Fix)
                    NewModeIndex = Fix.Modes.IndexOf(m)
                    NewMode = Guid.Parse(ModeGUID)
                End If
            Next
        Next
        ' NewModeIndex serves only as a found flag; Fixture_ChangeMode receives the mode as a
        ' parsed Guid.
        If NewModeIndex > -1 Then
            Session.Project.FixturePatchManager.Fixture_ChangeMode(NewFixtures, NewMode)
            ' The selection is narrowed to the fixtures that were changed before the patch and
            ' programmer events are raised.
            Core.GUIActionControl.DeselectAllFixtures()
            Core.GUIActionControl.SelectFixture(NewFixtures, True)
            TEvent.Raise_DoPatchWasChanged(Me)

            TEvent.Raise_AfterSelectionChange(Me)
            TEvent.Raise_UpdateProgrammerValues(Me)
        End If
    End Sub

    Public Sub InverseSelectionOrder()
        'Reverse
        Session.Project.SelectionManager.SelectedObjects.Reverse()
    End Sub

    ''' <summary>
    ''' Keeps the objects at zero-based even positions, meaning the 1st, 3rd and 5th of five. Fewer
    ''' than two selected objects leaves the selection unchanged.
    ''' </summary>
    Public Sub OddSelection()
        If Session.Project.SelectionManager.SelectedObjects.Count < 2 Then
            Return
        End If
        Dim NewObjects As New List(Of TNullObject)
        For i As Integer = 0 To Session.Project.SelectionManager.SelectedObjects.Count - 1
            If i Mod 2 = 0 Then
                NewObjects.Add(Session.Project.SelectionManager.SelectedObjects.Values(i))
            End If
        Next
        Session.Project.SelectionManager.Selection_Clear(Me, False)
        Session.Project.SelectionManager.Selection_Add(Me, NewObjects, True)
    End Sub

    ''' <summary>
    ''' Keeps the objects at zero-based odd positions, meaning the 2nd and 4th of five, under the
    ''' same two-object minimum.
    ''' </summary>
    Public Sub EvenSelection()
        If Session.Project.SelectionManager.SelectedObjects.Count < 2 Then
            Return
        End If
        Dim NewObjects As New List(Of TNullObject)
        For i As Integer = 0 To Session.Project.SelectionManager.SelectedObjects.Count - 1
            If i Mod 2 <> 0 Then
                NewObjects.Add(Session.Project.SelectionManager.SelectedObjects.Values(i))
            End If
        Next
        Session.Project.SelectionManager.Selection_Clear(Me, False)
        Session.Project.SelectionManager.Selection_Add(Me, NewObjects, True)
    End Sub

    ''' <summary>
    ''' Asks first and then recalculates normals for all selected T3DModel objects. No undo step is
    ''' recorded, as the question warns.
    ''' </summary>
    Public Sub CalcSurfaceNormals()
        If TError.ShowMessage("This will overwrite existing surface normals. This can't be undone! Do you want to process?", "Normals", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Exclamation) = DialogResult.Yes Then


            Dim AllMeshes As List(Of V3D.Objects.T3DModel) = Session.Project.GetSelectedObjectFilterBy(Of V3D.Objects.T3DModel)
            If AllMeshes.Count > 0 Then
                TMeshTools.CalculateNormals(AllMeshes)
            End If
        End If
    End Sub

#Region " IDisposable Support "
    ''' <summary>
    ''' Set on the first Dispose call so that later calls do nothing.
    ''' </summary>
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' The event handler is removed only on an explicit Dispose, because only then does
                ' disposing arrive as True.
                RemoveHandler TEvent.ArrangeOnSplineEditorRequest, AddressOf Me.ArrangeObjectsOnSplineExternal
            End If
            Me.disposedValue = True
        End If
    End Sub

    ''' <summary>
    ''' Standard dispose pattern: release the event subscription, then tell the GC that no
    ''' finalization is needed.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class
