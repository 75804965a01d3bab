''' <summary>
''' Lets the user drag out a marker block on any timeline track. MouseDown adds one ghost
''' TBlock_Marker at the clicked time, and MouseMove stretches each ghost to the cursor. MouseUp
''' turns the first ghost into a selected marker with the same track, start and length, recorded as
''' one undo action. Handled is reset on MouseDown and set on a negative start or on release, and
''' while it is set the later handlers do nothing.
''' </summary>
Public Class TSequencerTool_DrawMarkerBlock

    Inherits TSequencerEditorBaseTool

    Public Sub New(ByVal mTimeLine As TimeLineControl)
        MyBase.New()
        Me.TimeLine = mTimeLine
    End Sub

    Public Overrides Sub MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Handled is reset here so that MouseMove and MouseUp act on this gesture; a negative
        ' start time below sets it again and ends the gesture.
        Me.Handled = False
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim mcTrack As V3D.TBaseTrack = Me.TimeLine.GetTrackAtPoint(e.Location)

            If Not mcTrack Is Nothing Then
                Me.TimeLine.DeSelectAllBlocks()
                Dim mSceneBlock As New V3D.TBlock_Marker

                mSceneBlock.ParentTrack = mcTrack
                mSceneBlock.StartTime = Me.TimeLine.PixelToTime(e.X) + Me.TimeLine.TimeLeft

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
                Dim mLengthTime As Double = Me.TimeLine.PixelToTime(e.X) + Me.TimeLine.TimeLeft
                For Each mGhostBlock As V3D.TBaseBlock In Me.TimeLine.GhostBlocks
                    Dim diffTime As Double = mLengthTime - mGhostBlock.StartTime
                    ' With the cursor left of the start, the ghost keeps its last non-negative
                    ' length.
                    If diffTime >= 0 Then
                        mGhostBlock.LengthTime = diffTime
                    End If

                Next
                Me.TimeLine.UpdateTimeLine(TimeLineControl.TimeLineViewTypes.BlockView)
            End If
        End If
    End Sub

    Public Overrides Sub MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If Me.Handled = False Then
            ' Five pixels converted to time is the minimum length; shorter drags add no marker.
            Dim mLenTime As Double = Me.TimeLine.PixelToTime(5)
            If e.Button = Windows.Forms.MouseButtons.Left Then

                If Me.TimeLine.GhostBlocks.Count > 0 Then
                    Dim mGhostBlock As V3D.TBaseBlock = Me.TimeLine.GhostBlocks.Item(0)
                    ' Ghosts are cleared before the length test, so a drag that is too short still
                    ' removes the ghost.
                    Me.TimeLine.GhostBlocks.Clear()
                    If mGhostBlock.LengthTime >= mLenTime Then
                        Dim mBlock_Marker As New V3D.TBlock_Marker

                        mBlock_Marker.ParentTrack = mGhostBlock.ParentTrack
                        mBlock_Marker.StartTime = mGhostBlock.StartTime
                        mBlock_Marker.LengthTime = mGhostBlock.LengthTime
                        ' The marker is added directly to Blocks and then recorded with
                        ' SingleActionAddObject as one named undo step.
                        mBlock_Marker.ParentTrack.Blocks.Add(mBlock_Marker)
                        mBlock_Marker.Selected = True

                        Rentelin.Shared.UndoRedo.UndoManager.SingleActionAddObject("Add Marker", mBlock_Marker.ParentTrack.Blocks, mBlock_Marker)
                    End If
                    Me.TimeLine.UpdateTimeLine()

                    Me.Handled = True
                End If
            End If

        End If
    End Sub
End Class
