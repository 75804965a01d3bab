Imports V3D
Imports V3D.Objects
Imports Globals
Imports Rentelin.Shared


''' <summary>
''' Draws a scene block by dragging on a track. MouseDown places a ghost block, MouseMove
''' stretches it, and MouseUp turns the first ghost into a real block whose scene depends on the
''' track type.
''' </summary>
Public Class TSequencerTool_DrawAnySceneBlocks

    Inherits TSequencerEditorBaseTool

    ''' <summary>
    ''' Read once in the constructor, so scenes are created with the programmer tools of the
    ''' project open at that time.
    ''' </summary>
    Private mprogrammerTools As TProgrammerTools

    <V3D.LocalizedField>
    Private Const String_InsertText As String = "Insert Text"

    Public Sub New(ByVal mTimeLine As TimeLineControl)
        MyBase.New()
        Me.TimeLine = mTimeLine
        mprogrammerTools = Core.Session.Project.ProgrammerTools
    End Sub

    ''' <summary>
    ''' Handled is reset on every press. Setting it True below makes MouseMove and MouseUp
    ''' ignore the rest of the gesture.
    ''' </summary>
    Public Overrides Sub MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Me.Handled = False
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim mcTrack As TBaseTrack = Me.TimeLine.GetTrackAtPoint(e.Location)

            If Not mcTrack Is Nothing Then
                Me.TimeLine.DeSelectAllBlocks()
                Dim mSceneBlock As New TBlock_WithScene

                mSceneBlock.ParentTrack = mcTrack
                ' The pixel position gives time inside the visible window, and TimeLeft makes
                ' it absolute. For example, 2.0 at the cursor with TimeLeft 10.0 gives
                ' StartTime 12.0.
                mSceneBlock.StartTime = Me.TimeLine.PixelToTime(e.X) + Me.TimeLine.TimeLeft


                ' Fixture group tracks give the ghost their default arrangement for both
                ' fades, so the preview matches the block MouseUp creates.
                If TypeOf mcTrack Is TTrack_FixtureGroup Then
                    Dim fixGroupTrack As TTrack_FixtureGroup = DirectCast(mcTrack, TTrack_FixtureGroup)
                    mSceneBlock.PanoramaArrangement.Arrangement_FadeIn = fixGroupTrack.DefaulPanorama
                    mSceneBlock.PanoramaArrangement.Arrangement_FadeOut = fixGroupTrack.DefaulPanorama
                    mSceneBlock.PanoramaArrangement.Arrangement_FadeIn_Wings = fixGroupTrack.DefaultWings
                    mSceneBlock.PanoramaArrangement.Arrangement_FadeOut_Wings = fixGroupTrack.DefaultWings

                    mSceneBlock.PanoramaArrangement.Arrangement_FadeIn_Blocks = fixGroupTrack.DefaultBlocks
                    mSceneBlock.PanoramaArrangement.Arrangement_FadeOut_Blocks = fixGroupTrack.DefaultBlocks

                End If

                ' A press before time zero creates no ghost and cancels the gesture.
                If mSceneBlock.StartTime < 0 Then
                    Me.Handled = True
                    Return
                End If
                Me.TimeLine.GhostBlocks.Add(mSceneBlock)

            End If

        End If
    End Sub

    Public Overrides Sub MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If Me.Handled = False Then
            If e.Button = Windows.Forms.MouseButtons.Left Then
                ' Length runs from the ghost's fixed start to the cursor. For example, start
                ' 4.0 and cursor at 6.5 give 2.5.
                Dim mLengthTime As Double = Me.TimeLine.PixelToTime(e.X) + Me.TimeLine.TimeLeft
                For Each mGhostBlock As TBaseBlock In Me.TimeLine.GhostBlocks
                    Dim diffTime As Double = mLengthTime - mGhostBlock.StartTime
                    ' Dragging left of the start keeps the last non-negative length; the start
                    ' never moves.
                    If diffTime >= 0 Then
                        mGhostBlock.LengthTime = diffTime
                    End If

                Next
                Me.TimeLine.UpdateTimeLine(TimeLineControl.TimeLineViewTypes.BlockView)
            End If
        End If
    End Sub

    Public Overrides Sub MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If Handled = False Then
            ' This is the time covered by 5 pixels at the current zoom. Shorter drags count as
            ' a click and create no block.
            Dim mLenTime As Double = TimeLine.PixelToTime(5)
            If e.Button = Windows.Forms.MouseButtons.Left Then
                If TimeLine.GhostBlocks.Count > 0 Then
                    ' Only the first ghost block becomes a real block.
                    Dim mGhostBlock As TBaseBlock = TimeLine.GhostBlocks(0)

                    Dim mBlock_WithScene As New TBlock_WithScene

                    mBlock_WithScene.StartTime = mGhostBlock.StartTime
                    mBlock_WithScene.LengthTime = mGhostBlock.LengthTime
                    mBlock_WithScene.ParentTrack = mGhostBlock.ParentTrack
                    mBlock_WithScene.ParentTrackGUID = mGhostBlock.ParentTrack.GUID

                    If mBlock_WithScene.LengthTime >= mLenTime Then
                        mBlock_WithScene.Selected = True

                        ' The length is clamped to one resolution step before quantizing. For
                        ' example, with Resolution 25 any length under 0.04 becomes 0.04.
                        If mBlock_WithScene.LengthTime < 1 / Me.TimeLine.Resolution Then
                            mBlock_WithScene.LengthTime = (1 / Me.TimeLine.Resolution)
                        End If

                        mBlock_WithScene.LengthTime = QuantizeTime(mBlock_WithScene.LengthTime)

                        Dim mcTrack As TBaseTrack = mBlock_WithScene.ParentTrack

                        If TypeOf mcTrack Is TTrack_FixtureGroup Then
                            Dim fixGrTrack As TTrack_FixtureGroup = TryCast(mcTrack, TTrack_FixtureGroup)

                            ' The scene is built from the fixtures selected by the group
                            ' track.
                            Dim selFix As List(Of TFixture) = FixtureTools.GetFixturesFromSelectionGroup(fixGrTrack.FixtureGroup)
                            Dim mClone As TScene = mprogrammerTools.CreateScene(GlobalSettings.setting_Programmer.ClearStoreMarkerAfterCreateScene, selFix, "")
                            ' If CreateScene returns Nothing, nothing is added and Handled
                            ' stays False. The ghost is still cleared below.
                            If Not mClone Is Nothing Then

                                Dim mcsq As TSequence = Me.TimeLine.Sequence
                                Dim SceneAnyName As String = "Scene"

                                mClone.Hide = True
                                ' Every scene and block addition and removal up to EndAction
                                ' forms one undo action. Each branch opens and closes its own.
                                UndoRedo.UndoManager.BeginAction("Add Objects")
                                mcsq.InternalSceneList.Add(mClone)
                                UndoRedo.UndoManager.AddObject(mcsq.InternalSceneList, mClone)

                                mBlock_WithScene.Scene = mClone
                                mBlock_WithScene.Text = SceneAnyName
                                mBlock_WithScene.SceneGUID = mClone.GUID

                                ' Fade-in starts as the whole block length. The track defaults
                                ' applied after the branches may replace it.
                                mBlock_WithScene.FadeOptions.FadeTime_In = mBlock_WithScene.LengthTime
                                mBlock_WithScene.PanoramaArrangement.Arrangement_FadeIn = fixGrTrack.DefaulPanorama
                                mBlock_WithScene.PanoramaArrangement.Arrangement_FadeIn_Wings = fixGrTrack.DefaultWings
                                mBlock_WithScene.PanoramaArrangement.Arrangement_FadeIn_Blocks = fixGrTrack.DefaultBlocks

                                mBlock_WithScene.PanoramaArrangement.Arrangement_FadeOut = fixGrTrack.DefaulPanorama
                                mBlock_WithScene.PanoramaArrangement.Arrangement_FadeOut_Wings = fixGrTrack.DefaultWings
                                mBlock_WithScene.PanoramaArrangement.Arrangement_FadeOut_Blocks = fixGrTrack.DefaultBlocks


                                ' The delays are computed from the arrangement fields just
                                ' assigned, so those assignments must come first.
                                mClone.ArrangeItems_InDelay(Core.Session.Project, mBlock_WithScene.PanoramaArrangement.Arrangement_FadeIn, mBlock_WithScene.PanoramaArrangement.Arrangement_FadeIn_Wings, mBlock_WithScene.PanoramaArrangement.Arrangement_FadeIn_Blocks, mBlock_WithScene.PanoramaArrangement.Arrangement_FadeIn_MirrorWings)
                                mClone.ArrangeItems_OutDelay(Core.Session.Project, mBlock_WithScene.PanoramaArrangement.Arrangement_FadeOut, mBlock_WithScene.PanoramaArrangement.Arrangement_FadeOut_Wings, mBlock_WithScene.PanoramaArrangement.Arrangement_FadeOut_Blocks, mBlock_WithScene.PanoramaArrangement.Arrangement_FadeOut_MirrorWings)

                                UndoRedo.UndoManager.AddObject(mGhostBlock.ParentTrack.Blocks, mBlock_WithScene)
                                mGhostBlock.ParentTrack.AddBlock(mBlock_WithScene)


                                ' This needs Scene already set. Items claimed by child
                                ' function and parameter tracks move out of this scene into
                                ' cloned blocks on those tracks.
                                CheckOtherBlocks(mBlock_WithScene)

                                ' If every item moved to child tracks, the empty block and its
                                ' scene are removed inside the same undo action, so only the
                                ' child blocks remain.
                                If mBlock_WithScene.Scene.Items.Count > 0 Then
                                Else
                                    UndoRedo.UndoManager.DeleteObject(mGhostBlock.ParentTrack.Blocks, mBlock_WithScene)
                                    mGhostBlock.ParentTrack.Blocks.Remove(mBlock_WithScene)

                                    mcsq.InternalSceneList.Remove(mClone)
                                    UndoRedo.UndoManager.DeleteObject(mcsq.InternalSceneList, mClone)
                                End If

                                UndoRedo.UndoManager.EndAction()
                                Handled = True

                            End If


                        ElseIf TypeOf mcTrack Is TTrack_AnyScene Then

                            ' Any-scene tracks pass no fixture list to CreateScene.
                            Dim mClone As TScene = mprogrammerTools.CreateScene(GlobalSettings.setting_Programmer.ClearStoreMarkerAfterCreateScene, Nothing, "")
                            If Not mClone Is Nothing Then

                                Dim mcsq As TSequence = Me.TimeLine.Sequence
                                Dim SceneAnyName As String = "Scene"

                                mClone.Hide = True
                                UndoRedo.UndoManager.BeginAction("Add Objects")
                                mcsq.InternalSceneList.Add(mClone)
                                UndoRedo.UndoManager.AddObject(mcsq.InternalSceneList, mClone)


                                mBlock_WithScene.Text = SceneAnyName
                                mBlock_WithScene.FadeOptions.FadeTime_In = mBlock_WithScene.LengthTime
                                mBlock_WithScene.Scene = mClone
                                mBlock_WithScene.SceneGUID = mClone.GUID
                                UndoRedo.UndoManager.AddObject(mGhostBlock.ParentTrack.Blocks, mBlock_WithScene)

                                mGhostBlock.ParentTrack.AddBlock(mBlock_WithScene)

                                CheckOtherBlocks(mBlock_WithScene)

                                ' As in the fixture group branch, an empty scene means the
                                ' block and its scene are taken out again.
                                If mBlock_WithScene.Scene.Items.Count > 0 Then
                                Else
                                    UndoRedo.UndoManager.DeleteObject(mGhostBlock.ParentTrack.Blocks, mBlock_WithScene)
                                    mGhostBlock.ParentTrack.Blocks.Remove(mBlock_WithScene)

                                    mcsq.InternalSceneList.Remove(mClone)
                                    UndoRedo.UndoManager.DeleteObject(mcsq.InternalSceneList, mClone)
                                End If

                                UndoRedo.UndoManager.EndAction()
                                Handled = True

                            End If

                        ElseIf TypeOf mcTrack Is TTrack_Function Then

                            ' A function track creates a scene only when its parent is a
                            ' fixture group. The scene is limited to the function's source
                            ' type GUID.
                            Dim mFunctionTrack As TTrack_Function = DirectCast(mcTrack, TTrack_Function)

                            Dim parentTrack As TBaseTrack = mFunctionTrack.ParentTrack
                            If TypeOf parentTrack Is TTrack_FixtureGroup Then

                                Dim selFix As List(Of TFixture) = FixtureTools.GetFixturesFromSelectionGroup(DirectCast(parentTrack, TTrack_FixtureGroup).FixtureGroup)
                                Dim mClone As TScene = mprogrammerTools.CreateScene(GlobalSettings.setting_Programmer.ClearStoreMarkerAfterCreateScene, selFix, mFunctionTrack.Source_IdentifyTypeGUID)
                                Dim mcsq As TSequence = Me.TimeLine.Sequence
                                If Not mClone Is Nothing Then

                                    Dim SceneAnyName As String = Translator.GetTranslation(String_InsertText)

                                    mClone.Hide = True
                                    UndoRedo.UndoManager.BeginAction("Add Objects")
                                    mcsq.InternalSceneList.Add(mClone)
                                    UndoRedo.UndoManager.AddObject(mcsq.InternalSceneList, mClone)

                                    mBlock_WithScene.Scene = mClone
                                    mBlock_WithScene.SceneGUID = mClone.GUID
                                    mBlock_WithScene.Text = SceneAnyName
                                    mBlock_WithScene.FadeOptions.FadeTime_In = mBlock_WithScene.LengthTime
                                    ' Unlike the fixture group branch, CheckOtherBlocks is not
                                    ' run, and the block is kept even when its scene has no
                                    ' items.
                                    UndoRedo.UndoManager.AddObject(mGhostBlock.ParentTrack.Blocks, mBlock_WithScene)

                                    mGhostBlock.ParentTrack.AddBlock(mBlock_WithScene)
                                    UndoRedo.UndoManager.EndAction()

                                    Handled = True

                                End If
                            End If
                        ElseIf TypeOf mcTrack Is TTrack_Parameter Then


                            Dim mParameterTrack As TTrack_Parameter = DirectCast(mcTrack, TTrack_Parameter)

                            Dim parentTrack As TBaseTrack = mParameterTrack.ParentTrack
                            If TypeOf parentTrack Is TTrack_FixtureGroup Then

                                Dim selFix As List(Of TFixture) = FixtureTools.GetFixturesFromSelectionGroup(DirectCast(parentTrack, TTrack_FixtureGroup).FixtureGroup)

                                ' The scene holds only the track's parameter and parameter ID
                                ' for the group's fixtures.
                                Dim mClone As TScene = mprogrammerTools.CreateSceneFromParameter(GlobalSettings.setting_Programmer.ClearStoreMarkerAfterCreateScene, selFix, mParameterTrack.Parameter, mParameterTrack.ParameterID)
                                Dim mcsq As TSequence = Me.TimeLine.Sequence
                                If Not mClone Is Nothing Then

                                    mClone.Hide = True
                                    UndoRedo.UndoManager.BeginAction("Add Objects")
                                    mcsq.InternalSceneList.Add(mClone)
                                    UndoRedo.UndoManager.AddObject(mcsq.InternalSceneList, mClone)

                                    mBlock_WithScene.Scene = mClone
                                    mBlock_WithScene.SceneGUID = mClone.GUID
                                    mBlock_WithScene.Text = String.Empty
                                    mBlock_WithScene.FadeOptions.FadeTime_In = mBlock_WithScene.LengthTime


                                    ' ReorgAfterLoad is called with the scene already assigned
                                    ' and before the block joins the track.
                                    mBlock_WithScene.ReorgAfterLoad(Core.Session.Project, mcsq)


                                    UndoRedo.UndoManager.AddObject(mGhostBlock.ParentTrack.Blocks, mBlock_WithScene)

                                    mGhostBlock.ParentTrack.AddBlock(mBlock_WithScene)
                                    UndoRedo.UndoManager.EndAction()

                                    Handled = True

                                End If
                            ElseIf TypeOf parentTrack Is TTrack_Scenes Then

                                ' Under a scenes track, the fixtures are those used by the
                                ' parent track's scene.
                                Dim parentSceneTr As TTrack_Scenes = DirectCast(parentTrack, TTrack_Scenes)

                                Dim selFix As New List(Of TFixture)
                                selFix.AddRange(parentSceneTr.Scene.GetUsedFixtures.ToArray)

                                Dim mClone As TScene = mprogrammerTools.CreateSceneFromParameter(GlobalSettings.setting_Programmer.ClearStoreMarkerAfterCreateScene, selFix, mParameterTrack.Parameter, mParameterTrack.ParameterID)
                                Dim mcsq As TSequence = Me.TimeLine.Sequence
                                If Not mClone Is Nothing Then

                                    mClone.Hide = True
                                    UndoRedo.UndoManager.BeginAction("Add Objects")
                                    mcsq.InternalSceneList.Add(mClone)
                                    UndoRedo.UndoManager.AddObject(mcsq.InternalSceneList, mClone)

                                    mBlock_WithScene.Scene = mClone
                                    mBlock_WithScene.SceneGUID = mClone.GUID
                                    mBlock_WithScene.Text = String.Empty
                                    mBlock_WithScene.FadeOptions.FadeTime_In = mBlock_WithScene.LengthTime


                                    mBlock_WithScene.ReorgAfterLoad(Core.Session.Project, mcsq)


                                    UndoRedo.UndoManager.AddObject(mGhostBlock.ParentTrack.Blocks, mBlock_WithScene)

                                    mGhostBlock.ParentTrack.AddBlock(mBlock_WithScene)
                                    UndoRedo.UndoManager.EndAction()

                                    Handled = True

                                End If
                            End If

                        End If

                        ' This runs for every track with scenes. It runs after the block was
                        ' added, and also when no scene was created or the block was removed
                        ' again.
                        If TypeOf mcTrack Is TTrack_BaseTrackWithScenes And Not mBlock_WithScene Is Nothing Then
                            Dim tTrack As TTrack_BaseTrackWithScenes = DirectCast(mcTrack, TTrack_BaseTrackWithScenes)

                            mBlock_WithScene.Tracking = tTrack.DefaultIsTracking
                            ' Without tracking, the track's default fade and delay replace the
                            ' fade-in set from the dragged length, for both fade in and fade
                            ' out.
                            If Not mBlock_WithScene.Tracking Then
                                mBlock_WithScene.FadeOptions.FadeTime_In = tTrack.DefaultFadeTime
                                mBlock_WithScene.FadeOptions.DelayTime_In = tTrack.DefaultDelayTime
                                mBlock_WithScene.FadeOptions.FadeTime_Out = tTrack.DefaultFadeTime
                                mBlock_WithScene.FadeOptions.DelayTime_Out = tTrack.DefaultDelayTime
                            End If
                        End If

                    End If

                    ' Ghosts are cleared whether or not a block was created, so the next press
                    ' starts fresh.
                    TimeLine.GhostBlocks.Clear()

                    Me.TimeLine.UpdateTimeLine()
                    TEvent.Raise_UpdateProgrammerValues(Me)
                End If
            End If

        End If

    End Sub


    ''' <summary>
    ''' For each child track of the block's track, this moves the scene items that belong to
    ''' that track into a new scene on a clone of the block placed there. Child track order
    ''' decides ownership: an item taken by one child track is no longer offered to later ones.
    ''' Every add and remove is recorded for undo, inside the action the caller opened.
    ''' </summary>
    Private Sub CheckOtherBlocks(tblock_WithScene As TBlock_WithScene)
        If tblock_WithScene.ParentTrack.ChildTracks.Count > 0 Then
            Dim mSeq As TSequence = Me.TimeLine.Sequence
            For Each mtrack As TBaseTrack In tblock_WithScene.ParentTrack.ChildTracks
                If TypeOf mtrack Is TTrack_Function Then

                    Dim mFunctionSourceTrack As TTrack_Function = CType(mtrack, TTrack_Function)
                    Dim sourceGuid As String = mFunctionSourceTrack.Source_IdentifyTypeGUID
                    Dim MyCleanScene As New TScene
                    MyCleanScene.UpdateOnlyExistParameter = True
                    MyCleanScene.Choreographer = Core.Session.Project.CurrentChoreographer

                    Dim SelectSceneItems As New List(Of TSceneItem)

                    ' Matching items are cloned into the new scene and only collected here.
                    ' They are removed after the loop, so the item list is not changed while
                    ' it is enumerated.
                    For Each SceneItem As TSceneItem In tblock_WithScene.Scene.Items
                        If SceneItem.Source.IdentifyTypeGUID = sourceGuid Then
                            MyCleanScene.Items.Add(SceneItem.Clone)
                            SelectSceneItems.Add(SceneItem)
                        End If
                    Next


                    ' A child track that matches no item gets no block.
                    If MyCleanScene.Items.Count > 0 Then
                        ' The clone is taken from the parent block after its fades and
                        ' arrangement were set. Its scene is replaced below.
                        Dim Mblock As TBlock_WithScene = tblock_WithScene.Clone(True)

                        mFunctionSourceTrack.AddBlock(Mblock)
                        UndoRedo.UndoManager.AddObject(mFunctionSourceTrack.Blocks, Mblock)

                        mSeq.InternalSceneList.Add(MyCleanScene)
                        UndoRedo.UndoManager.AddObject(mSeq.InternalSceneList, MyCleanScene)

                        Mblock.Scene = MyCleanScene
                        Mblock.SceneGUID = MyCleanScene.GUID

                        For Each sitem As TSceneItem In SelectSceneItems
                            tblock_WithScene.Scene.Items.Remove(sitem)
                            UndoRedo.UndoManager.DeleteObject(tblock_WithScene.Scene.Items, sitem)
                        Next
                    End If

                ElseIf TypeOf mtrack Is TTrack_Parameter Then

                    Dim mParameterTrack As TTrack_Parameter = CType(mtrack, TTrack_Parameter)
                    Dim MyCleanScene As New TScene
                    MyCleanScene.UpdateOnlyExistParameter = True
                    MyCleanScene.Choreographer = Core.Session.Project.CurrentChoreographer

                    Dim SelectSceneItems As New List(Of TSceneItem)

                    For Each SceneItem As TSceneItem In tblock_WithScene.Scene.Items
                        ' An item matches only when both its parameter and its SubFixtureID
                        ' equal the track's Parameter and ParameterID.
                        If SceneItem.Source.Parameter = mParameterTrack.Parameter And
                         SceneItem.Source.SubFixtureID = mParameterTrack.ParameterID Then
                            MyCleanScene.Items.Add(SceneItem.Clone)
                            SelectSceneItems.Add(SceneItem)
                        End If

                    Next

                    If MyCleanScene.Items.Count > 0 Then
                        Dim Mblock As TBlock_WithScene = tblock_WithScene.Clone(True)

                        mParameterTrack.AddBlock(Mblock)
                        UndoRedo.UndoManager.AddObject(mParameterTrack.Blocks, Mblock)

                        mSeq.InternalSceneList.Add(MyCleanScene)
                        UndoRedo.UndoManager.AddObject(mSeq.InternalSceneList, MyCleanScene)

                        Mblock.Scene = MyCleanScene
                        Mblock.SceneGUID = MyCleanScene.GUID

                        For Each sitem As TSceneItem In SelectSceneItems
                            tblock_WithScene.Scene.Items.Remove(sitem)
                            UndoRedo.UndoManager.DeleteObject(tblock_WithScene.Scene.Items, sitem)
                        Next
                    End If

                End If


            Next
        End If
    End Sub

End Class
