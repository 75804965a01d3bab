' A dialog that lists fixture parameters, or the source type GUIDs behind them, and on OK creates
' one child track per checked entry under a given track. It then moves the matching scene items
' out of that track's scene blocks into new blocks on the child track. The ShowDialog overload
' below must be used, because it fills the shared fields and both checklists before the form
' opens. The page selected at OK decides which path runs. All changes happen inside one undo
' action, and each add or remove is paired with an UndoManager record so the extraction can be
' reverted as a whole.
Imports V3D
Imports V3D.Objects
Imports Rentelin.Shared.UndoRedo

Public Class frmExtractParameterOrFunctions

    Private List_Fixture As New List(Of TFixture)

    Private TBaseTrack_OnTrack As TBaseTrack
    Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        Translator.TranslateForm(Me)
        ' Flat buttons with an item height of 1 and fixed sizing hide the tab headers, so pages
        ' are switched only through LinedTabSelector1.
        TabControl1.Appearance = TabAppearance.FlatButtons
        TabControl1.ItemSize = New Size(0, 1)
        TabControl1.SizeMode = TabSizeMode.Fixed
    End Sub
    ''' <summary>
    ''' The fields must be set before the two Initialize calls, because both read List_Fixture.
    ''' </summary>
    Public Function  ShowDialog(owner As Form, OnTrack As TBaseTrack, FixtureList As List(Of TFixture)) As DialogResult

        TBaseTrack_OnTrack = OnTrack
        List_Fixture.AddRange(FixtureList)
        InitializeParameter
        InitializeFunction
        Return MyBase.ShowDialog(owner)
    End Function


    Private Sub LinedTabSelector1_OnSelectionChanged(sender As Object, newIndex As Integer) Handles LinedTabSelector1.OnSelectionChanged
        TabControl1.SelectedIndex = newIndex
    End Sub

    Private Sub InitializeParameter()
        Dim uniqueList = FixtureTools.GetParameterUniqueList(List_Fixture)
        For Each para In uniqueList
            clbParameter.Items.Add(para)
        Next
    End Sub

    ''' <summary>
    ''' Gathers the IdentifyTypeGUID of every source of each unique parameter, and the Contains
    ''' check keeps one entry per GUID. For example, three parameters whose sources share two GUIDs
    ''' give two entries.
    ''' </summary>
    Private Sub InitializeFunction()
        Dim uniqueList = FixtureTools.GetParameterUniqueList(List_Fixture)
        For Each para In uniqueList
            For Each sourceObject In para.Source
                Dim source_IdentifyTypeGUID = sourceObject.IdentifyTypeGUID
                If Not clbFunction.Items.Contains(source_IdentifyTypeGUID) Then clbFunction.Items.add(source_IdentifyTypeGUID)
            Next
        Next
    End Sub


    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click

        ' Page 0 is the parameter list, and any other page runs the function extraction.
        If TabControl1.SelectedIndex = 0 Then
            OK_Parameter()
        Else
            OK_Function()
        End If
        Me.DialogResult = DialogResult.OK
        Me.Close
    End Sub
    
    Private Sub OK_Parameter()
            
        UndoManager.BeginAction("Extract Functions")
        For Each para As TFixtureParameter In clbParameter.CheckedItems        
            Dim done = false
            ' If a TTrack_Parameter child for the same Parameter already exists, the entry is
            ' skipped, so repeating the extraction adds no duplicate track.
            For  Each child In TBaseTrack_OnTrack.ChildTracks
                If (TypeOf(child) is TTrack_Parameter ) AndAlso  (DirectCast(child,TTrack_Parameter).Parameter = para.Parameter)
                    done = True
                    Exit For
                End If
            Next
            If Not done
                Dim newTrack = new TTrack_Parameter (TBaseTrack_OnTrack.MySequence)
                newTrack.Parameter = para.Parameter
                newTrack.Name = para.Tostring
                UndoManager.AddObject(TBaseTrack_OnTrack.ChildTracks, newTrack)
                TBaseTrack_OnTrack.AddTrack(newTrack)
                ' ExtractParameter reads newTrack.ParentTrack to find the source blocks, so it
                ' runs only after the track has been added.
                ExtractParameter(newTrack)
                TBaseTrack_OnTrack.Expandet = True
            End If
        Next
        UndoManager.EndAction
    End Sub
    
    Private Sub OK_Function()
                
        UndoManager.BeginAction("Extract Functions")
        For Each functionString In clbFunction.CheckedItems
            Dim done = false
            For  Each child In TBaseTrack_OnTrack.ChildTracks
                ' A function track counts as existing when its Source_IdentifyTypeGUID equals the
                ' checked string.
                If (TypeOf(child) is TTrack_Function ) AndAlso  (DirectCast(child,TTrack_Function).Source_IdentifyTypeGUID = functionString)
                    done = True
                    Exit For
                End If
            Next
            
            If Not done
                Dim newTrack = new TTrack_function(TBaseTrack_OnTrack.MySequence)
                newTrack.Source_IdentifyTypeGUID = functionString
                newTrack.Name = functionString
                UndoManager.AddObject(TBaseTrack_OnTrack.ChildTracks, newTrack)
                TBaseTrack_OnTrack.AddTrack(newTrack)
                ExtractFunction(newTrack)
                TBaseTrack_OnTrack.Expandet = True
            End If
        Next
        UndoManager.EndAction
    End Sub

    ''' <summary>
    ''' For each block with a scene on the parent track, items whose Parameter and SubFixtureID both
    ''' match the track are cloned into a fresh scene. A clone of the block is added to the new
    ''' track with that scene, and the original items are removed. For example, 2 matching items out
    ''' of 5 give a new block with 2 items, and the old block keeps 3.
    ''' </summary>
    Private Sub ExtractParameter(newTrack As TTrack_Parameter)
        Dim BaseTrack As TBaseTrack = newTrack.ParentTrack
        Dim testLeerBlock = new List(Of TBaseBlock)
        For Each objectItem As TBaseBlock In BaseTrack.Blocks
            If TypeOf(objectItem) Is TBlock_WithScene AndAlso (DirectCast(objectItem, TBlock_WithScene).Scene IsNot Nothing) Then
                Dim block As TBlock_WithScene = CType(objectItem, TBlock_WithScene)
                Dim scene As New TScene
                scene.Choreographer = Core.Session.Project.CurrentChoreographer
                Dim listScene As New List(Of TSceneItem)
                For Each Item As TSceneItem In block.Scene.Items
                    If Item.Source.Parameter = newTrack.Parameter And
                        Item.Source.SubFixtureID = newTrack.ParameterID Then
                        scene.Items.Add(Item.Clone)
                        ' The originals are only collected here, because block.Scene.Items is
                        ' being enumerated and cannot be changed inside this loop.
                        listScene.Add(Item)
                    End If
                Next
                If scene.Items.Count > 0 Then
                    ' The cloned block gets the new scene, and SceneGUID is set to match, so the
                    ' clone no longer refers to the original scene.
                    Dim newblock As TBlock_WithScene = CType(block.Clone(True), TBlock_WithScene)
                    newTrack.AddBlock(newblock)
                    UndoManager.AddObject(newTrack.Blocks, newblock)
                    newblock.Scene = scene
                    newblock.SceneGUID = scene.GUID
                    Core.Session.Project.AllShowContentObjects.Add(scene)
                    UndoManager.AddObject(Core.Session.Project.AllShowContentObjects, scene)


                    For Each item As TSceneItem In listScene
                        block.Scene.Items.Remove(item)
                        UndoManager.DeleteObject(block.Scene.Items, item)
                    Next
                    ' When every item has moved, the empty scene is removed from the project now,
                    ' but the block is only marked for removal because BaseTrack.Blocks is still
                    ' being enumerated.
                    If block.Scene.Items.Count <= 0
                        testLeerBlock.add(block)
                        Core.Session.Project.AllShowContentObjects.Remove(block.Scene)
                        UndoManager.DeleteObject(Core.Session.Project.AllShowContentObjects, block.Scene)
                    End If
                End If
            End If
        Next
        ' Blocks whose scenes became empty are removed after the loop, each with an undo record.
        For Each block In testLeerBlock
            BaseTrack.Blocks.Remove(block)
            UndoManager.DeleteObject(BaseTrack.Blocks, block)
        Next
    End Sub

    ''' <summary>
    ''' Works the same way as ExtractParameter, but matches on IdentifyTypeGUID alone, so items of
    ''' every parameter with that source type move to the new track.
    ''' </summary>
    Private Sub ExtractFunction(newTrack As TTrack_Function)
        Dim BaseTrack As TBaseTrack = newTrack.ParentTrack
        Dim testLeerBlock = new List(Of TBaseBlock)    
        For Each objectItem As TBaseBlock In BaseTrack.Blocks
            If TypeOf(objectItem) Is TBlock_WithScene AndAlso (DirectCast(objectItem, TBlock_WithScene).Scene IsNot Nothing) Then
                Dim block As TBlock_WithScene = CType(objectItem, TBlock_WithScene)
                Dim scene As New TScene
                scene.Choreographer = Core.Session.Project.CurrentChoreographer
                Dim listScene As New List(Of TSceneItem)
                For Each Item As TSceneItem In block.Scene.Items
                    If Item.Source.IdentifyTypeGUID = newTrack.Source_IdentifyTypeGUID Then
                        scene.Items.Add(Item.Clone)
                        listScene.Add(Item)
                    End If
                Next
                If scene.Items.Count > 0 Then
                    Dim newblock As TBlock_WithScene = CType(block.Clone(True), TBlock_WithScene)
                    newTrack.AddBlock(newblock)
                    UndoManager.AddObject(newTrack.Blocks, newblock)
                    newblock.Scene = scene
                    newblock.SceneGUID = scene.GUID
                    Core.Session.Project.AllShowContentObjects.Add(scene)
                    UndoManager.AddObject(Core.Session.Project.AllShowContentObjects, scene)
                    For Each item As TSceneItem In listScene
                        block.Scene.Items.Remove(item)
                        UndoManager.DeleteObject(block.Scene.Items, item)
                    Next
                    ' If all 5 of 5 items matched, the old scene is dropped here and its block is
                    ' removed after the loop.
                    If block.Scene.Items.Count <= 0
                        testLeerBlock.add(block)
                        Core.Session.Project.AllShowContentObjects.Remove(block.Scene)
                        UndoManager.DeleteObject(Core.Session.Project.AllShowContentObjects, block.Scene)
                    End If                    
                End If
            End If
        Next
        For Each block In testLeerBlock
            BaseTrack.Blocks.Remove(block)
            UndoManager.DeleteObject(BaseTrack.Blocks, block)
        Next
    End Sub
End Class
