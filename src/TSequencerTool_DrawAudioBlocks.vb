' Adds audio-file blocks to an audio track when the left mouse button is released. MouseUp takes
' the first of the timeline's ghost blocks and, if its length covers five pixels of time, adds a
' selected TBlock_AudioFile at the ghost's start inside one undo action; the ghosts are then
' cleared and the timeline redrawn. MouseDown only sets Handled to True, MouseMove stretches
' ghosts only while Handled is False, and MouseUp does not check Handled.
Imports Rentelin.Shared

Public Class TSequencerTool_DrawAudioBlocks
    Inherits TSequencerEditorBaseTool


    Public Sub New(ByVal mTimeLine As TimeLineControl)
        MyBase.New()
        Me.TimeLine = mTimeLine
    End Sub

    Public Overrides Sub MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Me.Handled = True
    End Sub

    Public Overrides Sub MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If Me.Handled = False Then
            If e.Button = Windows.Forms.MouseButtons.Left Then
                Dim mLengthTime As Double = Me.TimeLine.PixelToTime(e.X) + Me.TimeLine.TimeLeft
                For Each mGhostBlock As V3D.TBaseBlock In Me.TimeLine.GhostBlocks
                    Dim diffTime As Double = mLengthTime - mGhostBlock.StartTime
                    If diffTime >= 0 Then
                        mGhostBlock.LengthTime = diffTime
                    End If

                Next
                Me.TimeLine.UpdateTimeLine(TimeLineControl.TimeLineViewTypes.BlockView)
            End If
        End If
    End Sub

    Public Overrides Sub MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Five pixels converted to time is the minimum ghost length for a block to be created.
        Dim mLenTime As Double = Me.TimeLine.PixelToTime(5)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If Me.TimeLine.GhostBlocks.Count > 0 Then
                Dim mGhostBlock As V3D.TBaseBlock = TimeLine.GhostBlocks(0)

                ' DirectCast throws InvalidCastException if the ghost's parent track is not a
                ' TTrack_Audio.
                Dim mcTrackAudio As V3D.TTrack_Audio = DirectCast(mGhostBlock.ParentTrack, V3D.TTrack_Audio)
                Dim mBlock_AudioFile As New V3D.TBlock_AudioFile

                mBlock_AudioFile.StartTime = mGhostBlock.StartTime
                ' The new block always starts at 20 time units long; the ghost's drag length only
                ' decides whether a block is made.
                mBlock_AudioFile.LengthTime = 20
                If mGhostBlock.LengthTime >= mLenTime Then
                    mBlock_AudioFile.Selected = True

                    ' With a length of 20, this clamp changes nothing unless 1/Resolution exceeds
                    ' 20; for example, Resolution 0.04 gives 25.
                    If mBlock_AudioFile.LengthTime < 1 / Me.TimeLine.Resolution Then
                        mBlock_AudioFile.LengthTime = (1 / Me.TimeLine.Resolution)
                    End If

                    mBlock_AudioFile.LengthTime = QuantizeTime(mBlock_AudioFile.LengthTime)


                    mBlock_AudioFile.ParentTrack = mcTrackAudio


                    UndoRedo.UndoManager.BeginAction("Add Event")
                    UndoRedo.UndoManager.AddObject(mBlock_AudioFile.ParentTrack.Blocks, mBlock_AudioFile)
                    mBlock_AudioFile.ParentTrack.AddBlock(mBlock_AudioFile)
                    UndoRedo.UndoManager.EndAction()


                End If
                TimeLine.GhostBlocks.Clear()
                Me.TimeLine.UpdateTimeLine()
                Me.Handled = True
            End If
        End If
    End Sub
End Class
