' Draws a new scene block on a track with a left-button press, drag and release. MouseDown puts a
' ghost scene at the pressed time into GhostBlocks, MouseMove stretches each ghost's length to the
' pointer, and MouseUp builds a real scene from the first ghost, applies track defaults and adds
' it under an undo action. Handled set during MouseDown makes the rest of that gesture return at
' once.
Option Strict Off
Option Explicit On

Imports V3D
Imports Rentelin.Shared

Public Class TSequencerTool_DrawSceneBlocks
    Inherits TSequencerEditorBaseTool

    Public Sub New(ByVal mTimeLine As TimeLineControl)
        TimeLine = mTimeLine
    End Sub

    Public Overrides Sub MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Reset on each press so that a refused earlier gesture does not block this one.
        Handled = False
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim Track As TBaseTrack = TimeLine.GetTrackAtPoint(e.Location)
            If Track IsNot Nothing Then
                TimeLine.DeSelectAllBlocks()
                Dim NewScene As New V3D.TBlock_Scene
                NewScene.ParentTrack = Track
                ' Pixel X plus TimeLeft gives absolute time. A press that maps before zero sets
                ' Handled, so MouseMove and MouseUp do nothing until the next press.
                NewScene.StartTime = TimeLine.PixelToTime(e.X) + TimeLine.TimeLeft
                If NewScene.StartTime < 0 Then
                    Handled = True
                    Exit Sub
                End If
                TimeLine.GhostBlocks.Add(NewScene)
            End If
        End If
    End Sub
    Public Overrides Sub MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If Handled = True Then Return
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim CurrentTime As Double = TimeLine.PixelToTime(e.X) + TimeLine.TimeLeft
            For Each block As TBaseBlock In TimeLine.GhostBlocks
                ' Length is pointer time minus start. Example: start 4 s with the pointer at 6.5 s
                ' gives 2.5 s; with the pointer at 3 s the ghost is skipped and keeps its last
                ' length.
                Dim newPauseLenght As Double = CurrentTime - block.StartTime
                If newPauseLenght < 0 Then Continue For
                block.LengthTime = newPauseLenght
            Next
            TimeLine.UpdateTimeLine(TimeLineControl.TimeLineViewTypes.BlockView)
        End If
    End Sub
    Public Overrides Sub MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If Handled = True Then Return
        ' Time width of 5 px at the current zoom; shorter drags are discarded as clicks.
        Dim minLengthPixel As Double = TimeLine.PixelToTime(5)
        If e.Button = Windows.Forms.MouseButtons.Left AndAlso TimeLine.GhostBlocks.Count > 0 Then
            Dim block As TBaseBlock = TimeLine.GhostBlocks(0)
            Dim NewScene As New V3D.TBlock_Scene
            NewScene.StartTime = block.StartTime
            NewScene.LengthTime = block.LengthTime
            If TypeOf (block.ParentTrack) Is TTrack_BaseTrackWithScenes Then
                Dim sceneTrack As TTrack_BaseTrackWithScenes = CType(block.ParentTrack, TTrack_BaseTrackWithScenes)
                ' Tracking scenes fade in over their whole length; other scenes get the track's
                ' default fade and delay at both ends.
                NewScene.Tracking = CType(block.ParentTrack, TTrack_BaseTrackWithScenes).DefaultIsTracking
                If NewScene.Tracking = True Then
                    NewScene.FadeOptions.FadeTime_In = block.LengthTime
                Else
                    NewScene.FadeOptions.FadeTime_In = sceneTrack.DefaultFadeTime
                    NewScene.FadeOptions.DelayTime_In = sceneTrack.DefaultDelayTime
                    NewScene.FadeOptions.FadeTime_Out = sceneTrack.DefaultFadeTime
                    NewScene.FadeOptions.DelayTime_Out = sceneTrack.DefaultDelayTime
                End If
            End If
            If NewScene.LengthTime >= minLengthPixel Then
                NewScene.Selected = True
                ' Lengths are raised to at least one resolution step before quantizing; with
                ' Resolution 25 the minimum is 0.04 s.
                If NewScene.LengthTime < 1 / TimeLine.Resolution Then
                    NewScene.LengthTime = 1 / TimeLine.Resolution
                End If
                NewScene.LengthTime = QuantizeTime(NewScene.LengthTime)
                ' The undo manager records the addition to the track's Blocks before AddBlock,
                ' within one "Add Event" action.
                UndoRedo.UndoManager.BeginAction("Add Event")
                UndoRedo.UndoManager.AddObject(block.ParentTrack.Blocks, NewScene)
                block.ParentTrack.AddBlock(NewScene)
                UndoRedo.UndoManager.EndAction()
            End If
            ' Ghosts are cleared whether or not the scene was kept.
            TimeLine.GhostBlocks.Clear()
            TimeLine.UpdateTimeLine()
            Handled = True
        End If
    End Sub
End Class
