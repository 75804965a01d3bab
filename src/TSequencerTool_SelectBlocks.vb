' Selects blocks when the left button is released. Without Shift or Ctrl, everything is deselected
' first. A block under the pointer is then selected along with its track; on fixture-group tracks,
' the group's fixtures become the fixture selection. Ordinary blocks go through selectSimpleBlock
' and keyframes through selectKeyFrameBlock, inside one "Select Event" undo action.
Option Strict On
Option Explicit On

Imports V3D
Imports Rentelin.Shared

Public Class TSequencerTool_SelectBlocks
    Inherits TSequencerEditorBaseTool

    Public Sub New(ByVal mTimeLine As TimeLineControl)
        TimeLine = mTimeLine
    End Sub
    Public Overrides Sub MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Handled = False
    End Sub
    Public Overrides Sub MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    End Sub
    Public Overrides Sub MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim block As TBaseBlock = TimeLine.GetBlockAtPoint(e.Location)
            ' A plain click clears the selection, so a plain click on empty space only deselects;
            ' Shift or Ctrl keeps the existing selection.
            If My.Computer.Keyboard.ShiftKeyDown = False And My.Computer.Keyboard.CtrlKeyDown = False Then
                TimeLine.DeSelectAllBlocks()
                Handled = True
            End If
            If block IsNot Nothing Then
                ' Tracks are deselected whenever a block is hit, even with modifiers held.
                TimeLine.DeSelectAllTracks()
                If TypeOf block.ParentTrack Is TTrack_FixtureGroup Then
                    Dim track As TTrack_FixtureGroup = CType(block.ParentTrack, TTrack_FixtureGroup)
                    Core.GUIActionControl.DeselectAllFixtures()
                    Core.GUIActionControl.SelectFixturesFromGroup(track.FixtureGroup, True)
                End If
                UndoRedo.UndoManager.BeginAction("Select Event")
                If TypeOf block Is TBlock_Keyframe = False Then
                    selectSimpleBlock(block)
                Else
                    selectKeyFrameBlock(block)
                End If
                UndoRedo.UndoManager.EndAction()
                Handled = True
            End If
        End If
    End Sub

    Private Sub selectSimpleBlock(ByVal block As TBaseBlock)
        'Wichtig für UndoManager 
        UndoRedo.UndoManager.BeforePropertyChange(block.ParentTrack, NameOf(TBaseTrack.Selected))
        UndoRedo.UndoManager.BeforePropertyChange(block, NameOf(TBaseBlock.Selected))

        ' Shift toggles the block, and any other click selects it. Example: Shift-clicking a
        ' selected block deselects it and leaves its track unchanged.
        If My.Computer.Keyboard.ShiftKeyDown = False Then
            block.Selected = True
        Else
            block.Selected = Not block.Selected
        End If
        If block.Selected = True Then
            block.ParentTrack.Selected = True
        End If
        ' Refreshing the memo lets a following move start from the current position.
        If block.Selected Then
            block.Memo_StartTime = block.StartTime
        End If
    End Sub

    Private Sub selectKeyFrameBlock(ByVal block As TBaseBlock)
        If TypeOf block Is TBlock_Keyframe Then
            With DirectCast(block, TBlock_Keyframe)
                ' A group keyframe selects itself and all child keys at its time, then stops.
                If .IsGroupBlock = True Then
                    .Selected = True
                    .Memo_StartTime = .StartTime
                    .Memo_Lenght = .LengthTime
                    DirectCast(.ParentTrack, TTrack_KeyframeObject).SelectAllChildsAtPos(.StartTime, True)
                    Exit Sub
                Else
                    .Selected = True
                End If
                ' Otherwise, every block on the property track's parent object track with the same
                ' start time is selected. Memo values are refreshed for all blocks on that track,
                ' whether selected or not.
                Dim fakeParent As TTrack_KeyframeObject = CType(DirectCast(.ParentTrack, TTrack_KeyframeProperty).ParentTrack, TTrack_KeyframeObject)
                For Each cKeyf As TBaseBlock In fakeParent.Blocks
                    If cKeyf.StartTime = .StartTime Then
                        cKeyf.Selected = True
                    End If
                    cKeyf.Memo_StartTime = cKeyf.StartTime
                    cKeyf.Memo_Lenght = cKeyf.LengthTime
                Next
            End With
        End If
    End Sub
End Class
