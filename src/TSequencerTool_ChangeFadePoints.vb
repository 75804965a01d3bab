' Lets the user drag the fade-in and fade-out points of a single selected audio, video or scene
' block on the sequencer timeline. MouseMove with no button pressed hit-tests the top strip of the
' block under the cursor and records the grabbed point in int_PickPoint. MouseDown captures the
' selection and opens an undo action. Left-button moves turn the snapped pixel offset into new
' fade times through ChangeSelectedBlockSize, and MouseUp quantizes scene fades and closes the
' action. A drag works only on the point found by the hover pass before the press.
Imports V3D
Imports Rentelin.[Shared]

Public Class TSequencerTool_ChangeFadePoints
    Inherits TSequencerEditorBaseTool
    ''' <summary>
    ''' Pick tolerance in pixels; converted to time, it is the half-width of the hit window around
    ''' each fade point.
    ''' </summary>
    Private int_PickPointSize As Integer = 5
    ''' <summary>
    ''' 0 means nothing is grabbed, 1 means the fade-in point and 2 means the fade-out point; it is
    ''' cleared on release.
    ''' </summary>
    Private int_PickPoint As Integer = 0
    Private Point_Down As Point
    Private SourceTrack As TBaseTrack
    ''' <summary>
    ''' Selection captured at MouseDown; the drag and the release quantization work on this list.
    ''' </summary>
    Private _selectedBlocks As New List(Of TBaseBlock)
    ''' <summary>
    ''' Snap helper for fade times; it supplies the drag's pixel offset.
    ''' </summary>
    Private _snap As TSequencerSnapTool_Base
    ''' <summary>
    ''' Set by the hover pass when a fade point is under the cursor and cleared at the start of
    ''' every hover pass.
    ''' </summary>
    Public WillChangeBlockLenght As Boolean = False

    Public Sub New(ByVal mTimeLine As TimeLineControl)
        TimeLine = mTimeLine
        _snap = New TSequencerSnapTool_FadeTimes(TimeLine)
    End Sub

    Public Overrides Sub MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Point_Down = e.Location
        Cursor.Current = Cursors.SizeWE
        Handled = False
        _snap.MouseDown(sender, e)
        _selectedBlocks = TimeLine.GetSelectedBlocks

        ' Closed in MouseUp, so the whole drag and its quantization undo as one step.
        UndoRedo.UndoManager.BeginAction("Change Fadetimes")

    End Sub

    Public Overrides Sub MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Moves with Ctrl held are ignored here; TSequencerTool_CloneBlocks acts only when Ctrl is
        ' held.
        If My.Computer.Keyboard.CtrlKeyDown Then Exit Sub
        ' Hover and drag both require exactly one selected block on the timeline.
        If TimeLine.GetSelectedBlocks.Count <> 1 Then Exit Sub

        ' Cursor position in timeline time: the converted pixel offset plus the time at the view's
        ' left edge.
        Dim CursorTime As Double = TimeLine.PixelToTime(e.Location.X) + TimeLine.TimeLeft
        Dim PickPointTime As Double = TimeLine.PixelToTime(int_PickPointSize)

        If e.Button = Windows.Forms.MouseButtons.None Then
            Dim newCursor As Cursor = Cursors.Default
            Dim Track As TBaseTrack = TimeLine.GetTrackAtPoint(e.Location)

            ' Cleared on every hover so that only a point under the current position can be
            ' dragged.
            int_PickPoint = 0
            SourceTrack = Track
            WillChangeBlockLenght = False
            ' Keyframe tracks grab nothing and leave the cursor untouched.
            If TypeOf (Track) Is TTrack_BaseKeyFrame Then Exit Sub
            If Not (Track Is Nothing) Then
                For Each Block As TBaseBlock In (Track.GetSelectedBlocks(True))
                    Dim CanTestPick As Boolean = True
                    If TypeOf Block Is TBlock_Keyframe Then CanTestPick = False

                    ' Fade points are grabbed in the top six pixels of the block, while delay
                    ' points use the bottom strip.
                    If e.Y < Block.DrawingRectangle.Top + 6 And CanTestPick Then
                        Dim _fadeOutTime As Double = 0
                        Dim StartTime As Double = Block.StartTime
                        Dim _fadeInTime As Double = 0

                        ' Each block type stores its fades in its own fields; any other type keeps
                        ' 0, which puts its points at the block's start and end.
                        If TypeOf Block Is TBlock_AudioFile Then
                            _fadeOutTime = DirectCast(Block, TBlock_AudioFile).FadeTime_Out
                            _fadeInTime = DirectCast(Block, TBlock_AudioFile).FadeTime_In
                        End If
                        If TypeOf Block Is TBlock_Scene Then
                            _fadeOutTime = DirectCast(Block, TBlock_Scene).FadeOptions.FadeTime_Out
                            _fadeInTime = DirectCast(Block, TBlock_Scene).FadeOptions.FadeTime_In
                        End If
                        If TypeOf Block Is TBlock_VideoFile Then
                            _fadeOutTime = DirectCast(Block, TBlock_VideoFile).FadeTime_Out
                            _fadeInTime = DirectCast(Block, TBlock_VideoFile).FadeTime_In
                        End If


                        ' The fade-in point sits at StartTime plus the fade-in, and the fade-out
                        ' point at the block end minus the fade-out. StartTime 4, LengthTime 10,
                        ' fades of 1.5 and 2 and PickPointTime 0.1 give windows of 5.4 to 5.6 and
                        ' 11.9 to 12.1; fade-in wins where the windows overlap.
                        If CursorTime >= StartTime + _fadeInTime - PickPointTime _
                            And CursorTime <= StartTime + _fadeInTime + PickPointTime Then
                            int_PickPoint = 1
                            newCursor = Cursors.Cross
                            WillChangeBlockLenght = True
                            Handled = True
                        ElseIf CursorTime >= StartTime + Block.LengthTime - _fadeOutTime - PickPointTime _
                                And CursorTime <= StartTime + Block.LengthTime - _fadeOutTime + PickPointTime Then
                            int_PickPoint = 2
                            newCursor = Cursors.Cross
                            WillChangeBlockLenght = True
                            Handled = True
                        End If
                    End If
                Next
            End If

            Cursor.Current = newCursor
        ElseIf e.Button = Windows.Forms.MouseButtons.Left Then
            Dim newCursor As Cursor = Cursors.Default
            Dim Point_Delta As Size = e.Location - Point_Down
            Point_Down = e.Location

            If SourceTrack Is Nothing = False Then
                ' The snap helper supplies the offset, so fade times follow snap positions during
                ' the drag.
                _snap.MouseMove(sender, e)
                Dim Pixel_Delta As Integer = _snap.GetDeltaPixel


                If int_PickPoint = 1 Then
                    newCursor = Cursors.SizeWE
                    ChangeSelectedBlockSize(1, Pixel_Delta)
                    Handled = True
                ElseIf int_PickPoint = 2 Then
                    newCursor = Cursors.SizeWE
                    ChangeSelectedBlockSize(2, Pixel_Delta)
                    Handled = True
                End If
                TimeLine.UpdateTimeLine(TimeLineControl.TimeLineViewTypes.FullUpdate)
            End If

            Cursor.Current = newCursor
        End If


    End Sub

    Public Overrides Sub MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Quantization runs before EndAction so it joins the same undo step, and before
        ' int_PickPoint is cleared, because it reads that field.
        QuantizePickPoint()
        UndoRedo.UndoManager.EndAction()

        _snap.MouseUp(sender, e)
        Cursor.Current = Cursors.Default
        int_PickPoint = 0

    End Sub


    ''' <summary>
    ''' Sets new fade times on every captured block from the stored temp fades plus DeltaTime, so
    ''' each call recomputes from stored state rather than adding to the live value. Each fade is
    ''' held between 0 and the block length minus the opposite stored fade.
    ''' </summary>
    Private Sub ChangeSelectedBlockSize(ByVal PickPoint As Integer, ByVal PixelDelta As Integer)
        Dim DeltaTime As Double = TimeLine.PixelToTime(PixelDelta)

        For Each Block As TBaseBlock In _selectedBlocks
            Dim _fadeOutTime As Double = 0
            Dim _fadeInTime As Double = 0
            ' Stored fades come from the per-type temp copies, not from the live values.
            If TypeOf Block Is TBlock_AudioFile Then
                _fadeOutTime = DirectCast(Block, TBlock_AudioFile).TempfadeTime_Out
                _fadeInTime = DirectCast(Block, TBlock_AudioFile).TempFadeTime_In
            End If
            If TypeOf Block Is TBlock_Scene Then
                _fadeOutTime = DirectCast(Block, TBlock_Scene).tempFadeOptions.FadeTime_Out
                _fadeInTime = DirectCast(Block, TBlock_Scene).tempFadeOptions.FadeTime_In
            End If
            If TypeOf Block Is TBlock_VideoFile Then
                _fadeOutTime = DirectCast(Block, TBlock_VideoFile).TempfadeTime_Out
                _fadeInTime = DirectCast(Block, TBlock_VideoFile).TempFadeTime_In
            End If

            If PickPoint = 1 Then
                Dim _newFadeTime_In As Double = _fadeInTime + DeltaTime
                ' Fade-in cannot go negative.
                If _newFadeTime_In < 0 Then _newFadeTime_In = 0

                If TypeOf Block Is TBlock_Scene Then
                    ' Scene blocks with Tracking on skip the upper limit, so their fade-in may use
                    ' more than the room left by the fade-out.
                    If (DirectCast(Block, TBlock_Scene).Tracking = False) Then
                        If _newFadeTime_In > (Block.LengthTime - _fadeOutTime) Then
                            _newFadeTime_In = (Block.LengthTime - _fadeOutTime)
                        End If
                    End If
                Else
                    ' Example: LengthTime 10, stored fade-out 2, stored fade-in 1 and DeltaTime
                    ' 9.5 give 10.5, which is clamped to 8.
                    If _newFadeTime_In > (Block.LengthTime - _fadeOutTime) Then
                        _newFadeTime_In = (Block.LengthTime - _fadeOutTime)
                    End If
                End If

                ' The undo record is taken under the name FadeTime_In for every block type before
                ' any value changes.
                UndoRedo.UndoManager.BeforePropertyChange(Block, "FadeTime_In")
                _fadeInTime = _newFadeTime_In
                If TypeOf Block Is TBlock_Scene Then
                    Dim Cross_Block As TBlock_Scene = DirectCast(Block, TBlock_Scene)

                    Cross_Block.FadeOptions.FadeTime_In = _fadeInTime
                    Dim NewTotalFadeInTime As Double = Cross_Block.FadeOptions.FadeTime_In + Cross_Block.FadeOptions.DelayTime_In

                    ' A scene whose fade-in plus delay-in outgrows it is lengthened to that total:
                    ' a tracking scene with fade-in 10.5, delay 1 and length 10 becomes 11.5 long.
                    If NewTotalFadeInTime > Cross_Block.LengthTime Then
                        UndoRedo.UndoManager.BeforePropertyChange(Cross_Block, "LengthTime")
                        Cross_Block.LengthTime = NewTotalFadeInTime
                    End If
                ElseIf TypeOf Block Is TBlock_VideoFile Then
                    Dim Cross_Block As TBlock_VideoFile = DirectCast(Block, TBlock_VideoFile)
                    Cross_Block.FadeTime_In = _fadeInTime
                ElseIf TypeOf Block Is TBlock_AudioFile Then
                    Dim Cross_Block As TBlock_AudioFile = DirectCast(Block, TBlock_AudioFile)
                    Cross_Block.FadeTime_In = _fadeInTime
                End If
            ElseIf PickPoint = 2 Then
                ' Dragging right shortens the fade-out, because it is measured back from the
                ' block's end.
                Dim _newFadetime_Out As Double = _fadeOutTime - DeltaTime
                If _newFadetime_Out < 0 Then _newFadetime_Out = 0
                ' Fade-out stays between 0 and LengthTime minus the stored fade-in.
                If _newFadetime_Out > (Block.LengthTime - _fadeInTime) Then _newFadetime_Out = (Block.LengthTime - _fadeInTime)
                _fadeOutTime = _newFadetime_Out

                If TypeOf Block Is TBlock_AudioFile Then
                    UndoRedo.UndoManager.BeforePropertyChange(Block, "FadeTime_Out")
                    DirectCast(Block, TBlock_AudioFile).FadeTime_Out = _fadeOutTime
                ElseIf TypeOf Block Is TBlock_VideoFile Then
                    UndoRedo.UndoManager.BeforePropertyChange(Block, "FadeTime_Out")
                    DirectCast(Block, TBlock_VideoFile).FadeTime_Out = _fadeOutTime
                ElseIf TypeOf Block Is TBlock_Scene Then
                    Dim Cross_Block As TBlock_Scene = DirectCast(Block, TBlock_Scene)
                    UndoRedo.UndoManager.BeforePropertyChange(Cross_Block, "FadeTime_Out")
                    Cross_Block.FadeOptions.FadeTime_Out = _fadeOutTime

                    ' For scenes the delay-out is cut back instead of the block growing:
                    ' LengthTime 10, fade-out 7 and delay-out 4 leave a delay-out of 3.
                    If Cross_Block.FadeOptions.FadeTime_Out + Cross_Block.FadeOptions.DelayTime_Out > Cross_Block.LengthTime Then
                        UndoRedo.UndoManager.BeforePropertyChange(Cross_Block, "DelayTime_Out")
                        Cross_Block.FadeOptions.DelayTime_Out = Cross_Block.LengthTime - Cross_Block.FadeOptions.FadeTime_Out
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Rounds the dragged fade of each captured scene block with QuantizeTime; audio and video
    ''' fades keep their dragged values.
    ''' </summary>
    Private Sub QuantizePickPoint()
        For Each Block As TBaseBlock In _selectedBlocks
            If TypeOf Block Is TBlock_Scene Then
                Dim Cross_Block As TBlock_Scene = DirectCast(Block, TBlock_Scene)
                If int_PickPoint = 1 Then
                    UndoRedo.UndoManager.BeforePropertyChange(Cross_Block, "FadeTime_In")
                    Cross_Block.FadeOptions.FadeTime_In = QuantizeTime(Cross_Block.FadeOptions.FadeTime_In)
                ElseIf int_PickPoint = 2 Then
                    UndoRedo.UndoManager.BeforePropertyChange(Cross_Block, "FadeTime_Out")
                    Cross_Block.FadeOptions.FadeTime_Out = QuantizeTime(Cross_Block.FadeOptions.FadeTime_Out)
                End If
            End If
        Next
    End Sub
End Class
