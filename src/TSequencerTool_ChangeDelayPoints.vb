' Lets the user drag the delay markers of a single selected scene block on the sequencer timeline,
' which changes its DelayTime_In or DelayTime_Out. MouseMove with no button pressed hit-tests the
' bottom strip of the block under the cursor and stores the grabbed marker in int_PickPoint.
' MouseDown captures the selection and opens an undo action. Left-button moves pass the snapped
' pixel offset to ChangeSelectedBlockSize, and MouseUp quantizes the result and closes the action.
' A drag acts only on the marker found by the hover pass before the press, and only while that
' pass found a track.
Imports V3D
Imports Rentelin.[Shared]

Public Class TSequencerTool_ChangeDelayPoints
    Inherits TSequencerEditorBaseTool
    Private int_PickPointSize As Integer = 5
    ''' <summary>
    ''' 0 means no marker under the cursor, 1 means the delay-in marker and 2 means the delay-out
    ''' marker; only the hover pass sets it, and it is cleared on release.
    ''' </summary>
    Private int_PickPoint As Integer = 0
    Private Point_Down As Point
    ''' <summary>
    ''' Track found by the last hover pass; a drag changes nothing while this is Nothing.
    ''' </summary>
    Private SourceTrack As TBaseTrack
    ''' <summary>
    ''' Selection captured at MouseDown; the drag and the release quantization work on this list
    ''' rather than on a fresh query.
    ''' </summary>
    Private _selectedBlocks As New List(Of TBaseBlock)
    ''' <summary>
    ''' Snap helper for delay times; it supplies the pixel offset that the drag applies.
    ''' </summary>
    Private _snap As TSequencerSnapTool_Base
    ''' <summary>
    ''' Public flag that the hover pass sets when a marker is under the cursor and clears at the
    ''' start of every hover pass.
    ''' </summary>
    Public WillChangeBlockLenght As Boolean = False

    Public Sub New(ByVal mTimeLine As TimeLineControl)
        TimeLine = mTimeLine
        _snap = New TSequencerSnapTool_DelayTimes(TimeLine)
    End Sub

    Public Overrides Sub MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Point_Down = e.Location
        Cursor.Current = Cursors.SizeWE
        ' Handled is reset here; only MouseMove sets it again, once a marker is hit or dragged.
        Handled = False
        _snap.MouseDown(sender, e)
        _selectedBlocks = TimeLine.GetSelectedBlocks

        ' Opened here and closed in MouseUp, so every property change of one drag, including the
        ' final quantization, undoes as a single step.
        UndoRedo.UndoManager.BeginAction("Change Event length")
    End Sub


    Public Overrides Sub MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' With Ctrl held this tool does nothing; TSequencerTool_CloneBlocks acts only when Ctrl is
        ' held.
        If My.Computer.Keyboard.CtrlKeyDown Then Exit Sub
        ' Both hover and drag need exactly one selected block on the whole timeline.
        If TimeLine.GetSelectedBlocks.Count <> 1 Then Exit Sub

        ' Six pixels, used both as the height of the hit strip at the block's bottom and,
        ' converted to time, as the half-width of the hit window around a marker.
        Dim PickPointSize As Integer = 6
        ' Timeline time under the cursor: the pixel offset converted to time, plus the time at the
        ' left edge of the view.
        Dim CursorTime As Double = TimeLine.PixelToTime(e.Location.X) + TimeLine.TimeLeft
        Dim PickPointTime As Double = TimeLine.PixelToTime(PickPointSize)
        If e.Button = Windows.Forms.MouseButtons.None Then
            Dim newCursor As Cursor = Cursors.Default
            Dim Track As TBaseTrack = TimeLine.GetTrackAtPoint(e.Location)

            ' Reset on every hover so that a marker from an earlier position is never dragged.
            int_PickPoint = 0
            SourceTrack = Track
            WillChangeBlockLenght = False
            ' Keyframe tracks exit before the cursor is set, which leaves the current cursor in
            ' place.
            If TypeOf (Track) Is TTrack_BaseKeyFrame Then Exit Sub
            If Not (Track Is Nothing) Then
                For Each Block As TBaseBlock In (Track.GetSelectedBlocks(True))
                    Dim CanTestPick As Boolean = True
                    If TypeOf Block Is TBlock_Keyframe Then CanTestPick = False

                    ' Only the bottom strip of the drawing rectangle counts, and only scene blocks
                    ' carry delay markers.
                    If e.Y >= Block.DrawingRectangle.Bottom - PickPointSize And CanTestPick Then
                        Dim StartTime As Double = Block.StartTime
                        If TypeOf Block Is TBlock_Scene Then
                            Dim Cross_Block As TBlock_Scene = DirectCast(Block, TBlock_Scene)
                            ' The delay-in marker sits at StartTime + FadeTime_In + DelayTime_In;
                            ' for example, StartTime 10, FadeTime_In 2, DelayTime_In 1 and
                            ' PickPointTime 0.1 give a hit between 12.9 and 13.1.
                            If CursorTime >= StartTime + Cross_Block.FadeOptions.FadeTime_In + Cross_Block.FadeOptions.DelayTime_In - PickPointTime _
                                And CursorTime <= StartTime + Cross_Block.FadeOptions.FadeTime_In + Cross_Block.FadeOptions.DelayTime_In + PickPointTime Then
                                int_PickPoint = 1
                                newCursor = Cursors.Cross
                                WillChangeBlockLenght = True
                                Handled = True
                            ElseIf CursorTime >= StartTime + Block.LengthTime - Cross_Block.FadeOptions.FadeTime_Out - Cross_Block.FadeOptions.DelayTime_Out - PickPointTime _
                                    And CursorTime <= StartTime + Block.LengthTime - Cross_Block.FadeOptions.FadeTime_Out - Cross_Block.FadeOptions.DelayTime_Out + PickPointTime Then
                                ' The delay-out marker is measured back from the block's end:
                                ' StartTime 10, LengthTime 8, FadeTime_Out 2 and DelayTime_Out 1
                                ' place it at 15. Because of the ElseIf, delay-in wins where both
                                ' windows overlap.
                                int_PickPoint = 2
                                newCursor = Cursors.Cross
                                WillChangeBlockLenght = True
                                Handled = True
                            End If
                        End If
                    End If
                Next
            End If
            Cursor.Current = newCursor
        ElseIf e.Button = Windows.Forms.MouseButtons.Left Then
            Dim newCursor As Cursor = Cursors.Default
            Dim Point_Delta As Size = e.Location - Point_Down
            Point_Down = e.Location

            ' No drag happens unless the last hover pass found a track.
            If SourceTrack Is Nothing = False Then
                _snap.MouseMove(sender, e)
                ' The offset comes from the snap helper rather than from the raw mouse movement,
                ' so delays follow snap positions while dragging.
                Dim Pixel_Delta As Integer = _snap.GetDeltaPixel

                If int_PickPoint = 1 Then
                    ChangeSelectedBlockSize(1, Pixel_Delta)
                    newCursor = Cursors.SizeWE
                    Handled = True
                ElseIf int_PickPoint = 2 Then
                    ChangeSelectedBlockSize(2, Pixel_Delta)
                    newCursor = Cursors.SizeWE
                    Handled = True
                End If
                ' Redraws the whole timeline after every drag step, even when no marker was
                ' grabbed.
                TimeLine.UpdateTimeLine(TimeLineControl.TimeLineViewTypes.FullUpdate)
            End If
            Cursor.Current = newCursor
        End If
    End Sub

    Public Overrides Sub MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Quantizing must run before EndAction so its changes join the same undo step, and before
        ' int_PickPoint is cleared, because it reads which marker was dragged.
        QuantizePickPoint()

        UndoRedo.UndoManager.EndAction()

        _snap.MouseUp(sender, e)
        Cursor.Current = Cursors.Default
        int_PickPoint = 0

    End Sub

    ''' <summary>
    ''' Applies a drag to every block captured at MouseDown. New values start from the stored
    ''' tempFadeOptions, Memo_Lenght and Memo_StartTime plus DeltaTime, not from the current values,
    ''' so each call recomputes from stored state instead of accumulating.
    ''' </summary>
    Public Sub ChangeSelectedBlockSize(ByVal PickPoint As Integer, ByVal PixelDelta As Integer)
        Dim DeltaTime As Double = TimeLine.PixelToTime(PixelDelta)
        ' Smallest length a non-scene block may shrink to: one timeline resolution step, for
        ' example 0.04 for a Resolution of 25.
        Dim minLenght As Double = 1 / TimeLine.Resolution
        For Each Block As TBaseBlock In _selectedBlocks
            Dim _fadeOutTime As Double = 0
            ' Only audio and scene blocks report a fade-out here; other types count as zero.
            If TypeOf Block Is TBlock_AudioFile Then _fadeOutTime = DirectCast(Block, TBlock_AudioFile).FadeTime_Out
            If TypeOf Block Is TBlock_Scene Then _fadeOutTime = DirectCast(Block, TBlock_Scene).FadeOptions.FadeTime_Out

            If PickPoint = 1 Then
                If TypeOf Block Is TBlock_Scene Then
                    Dim Cross_Block As TBlock_Scene = DirectCast(Block, TBlock_Scene)
                    UndoRedo.UndoManager.BeforePropertyChange(Cross_Block, "DelayTime_In")
                    Cross_Block.FadeOptions.DelayTime_In = Cross_Block.tempFadeOptions.DelayTime_In + DeltaTime

                    ' A delay cannot go negative.
                    If Cross_Block.FadeOptions.DelayTime_In < 0 Then Cross_Block.FadeOptions.DelayTime_In = 0

                    ' If delay plus fade-in no longer fit, the block grows by the same DeltaTime
                    ' from its stored length: stored delay 1, DeltaTime 3, FadeTime_In 2 and
                    ' length 5 give a delay of 4, and since 4 + 2 > 5 the length becomes 5 + 3 =
                    ' 8.
                    If Cross_Block.FadeOptions.DelayTime_In + Cross_Block.FadeOptions.FadeTime_In > Cross_Block.LengthTime Then
                        UndoRedo.UndoManager.BeforePropertyChange(Cross_Block, "LengthTime")
                        Cross_Block.LengthTime = Cross_Block.Memo_Lenght + DeltaTime
                    End If
                End If
            ElseIf PickPoint = 2 Then
                If TypeOf Block Is TBlock_Scene Then
                    Dim Cross_Block As TBlock_Scene = DirectCast(Block, TBlock_Scene)

                    UndoRedo.UndoManager.BeforePropertyChange(Cross_Block, "DelayTime_Out")
                    ' Dragging right shortens the delay-out, because it is measured back from the
                    ' block's end.
                    Cross_Block.FadeOptions.DelayTime_Out = Cross_Block.tempFadeOptions.DelayTime_Out - DeltaTime

                    If Cross_Block.FadeOptions.DelayTime_Out < 0 Then Cross_Block.FadeOptions.DelayTime_Out = 0

                    ' When the block must grow, LengthTime shrinks by DeltaTime and StartTime
                    ' moves by it, so the block's end stays put: DeltaTime -2 starts the block 2
                    ' earlier and makes it 2 longer.
                    If Cross_Block.FadeOptions.DelayTime_Out + Cross_Block.FadeOptions.FadeTime_Out > Cross_Block.LengthTime Then
                        UndoRedo.UndoManager.BeforePropertyChange(Cross_Block, "LengthTime")
                        UndoRedo.UndoManager.BeforePropertyChange(Cross_Block, "StartTime")
                        Cross_Block.LengthTime = Cross_Block.Memo_Lenght - DeltaTime
                        Cross_Block.StartTime = Cross_Block.Memo_StartTime + DeltaTime
                    End If
                Else
                    ' Blocks that are not scenes have their length changed by the drag instead,
                    ' starting from the stored length.
                    UndoRedo.UndoManager.BeforePropertyChange(Block, "LengthTime")
                    Block.LengthTime = Block.Memo_Lenght + DeltaTime

                    Dim _fadeInTime As Double = 0
                    If TypeOf Block Is TBlock_Scene Then _fadeInTime = DirectCast(Block, TBlock_Scene).FadeOptions.FadeTime_In
                    ' Audio blocks contribute both fades here; other types count as zero.
                    If TypeOf Block Is TBlock_AudioFile Then _fadeInTime = DirectCast(Block, TBlock_AudioFile).FadeTime_In
                    Dim minFadeTime As Double = _fadeInTime + _fadeOutTime
                    ' Length may not fall below the two fades together, and the resolution minimum
                    ' checked afterwards wins when it is larger: fades of 1 and 2 with a drag down
                    ' to 0.5 give a length of 3.
                    If Block.LengthTime < minFadeTime Then Block.LengthTime = minFadeTime
                    If Block.LengthTime < minLenght Then Block.LengthTime = minLenght
                End If

            End If
        Next
    End Sub

    ''' <summary>
    ''' Rounds the dragged delay of every captured scene block with QuantizeTime; int_PickPoint
    ''' selects which delay, and other block types keep their dragged values.
    ''' </summary>
    Private Sub QuantizePickPoint()
        For Each Block As TBaseBlock In _selectedBlocks
            If TypeOf Block Is TBlock_Scene Then
                Dim Cross_Block As TBlock_Scene = DirectCast(Block, TBlock_Scene)
                If int_PickPoint = 1 Then
                    UndoRedo.UndoManager.BeforePropertyChange(Cross_Block, "DelayTime_In")
                    Cross_Block.FadeOptions.DelayTime_In = QuantizeTime(Cross_Block.FadeOptions.DelayTime_In)
                ElseIf int_PickPoint = 2 Then
                    UndoRedo.UndoManager.BeforePropertyChange(Cross_Block, "DelayTime_Out")
                    Cross_Block.FadeOptions.DelayTime_Out = QuantizeTime(Cross_Block.FadeOptions.DelayTime_Out)
                End If
            End If
        Next
    End Sub
End Class
