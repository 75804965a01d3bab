''' <summary>
''' Snap test for dragging scene blocks on a TimeLineControl. CheckSnap measures the horizontal
''' mouse offset since memPoint and takes two fade times for each selected scene from its memo start
''' and length. It tries each of them against every unselected scene's fade points, delay points,
''' start and end through CheckTimes. The first pair that CheckTimes accepts ends the search with
''' True.
''' </summary>
Public Class TSequencerSnapTool_FadeTimes
    Inherits TSequencerSnapTool_Base

    ''' <summary>
    ''' Hands the timeline straight to the base constructor and adds no state of its own.
    ''' </summary>
    Sub New(Timeline As TimeLineControl)
        MyBase.New(Timeline)
    End Sub

    Protected Overrides Function CheckSnap(mouseLocation As Point) As Boolean
        ' Only the X offset from memPoint counts, so vertical mouse movement has no effect on
        ' snapping.
        Dim _dX = mouseLocation.X - memPoint.X

        For Each blk In _selectedBlocks
            If TypeOf blk Is V3D.TBlock_Scene Then
                Dim b_scene = DirectCast(blk, V3D.TBlock_Scene)

                ' Fade-in end of the selected scene, e.g. StartTime 10 plus FadeTime_In 2 gives
                ' 12. Start and length are the memo taken at mouse down, as the drag may grow the
                ' block.
                Dim FadeTime_Out = blk.Memo_StartTime + b_scene.tempFadeOptions.FadeTime_In
                ' Start of the fade-out: for example, memo start 10, memo length 8 and
                ' FadeTime_Out 3 give 15.
                Dim FadeTime_In = (blk.Memo_StartTime + blk.Memo_Lenght) -
                                                      b_scene.tempFadeOptions.FadeTime_Out
                For Each block In _allBlocks
                    ' Selected blocks are skipped, so only scenes outside the selection act as
                    ' snap targets.
                    If block.Selected = False And TypeOf block Is V3D.TBlock_Scene Then
                        Dim b = DirectCast(block, V3D.TBlock_Scene)
                        ' Checks run in a fixed order, with fade points first, then delay points,
                        ' then block edges, and the first match returns at once.
                        If CheckTimes(b.GetFadePoint1, FadeTime_Out, _dX) Then Return True
                        If CheckTimes(b.GetFadePoint2, FadeTime_In, _dX) Then Return True
                        If CheckTimes(b.GetFadePoint1, FadeTime_In, _dX) Then Return True
                        If CheckTimes(b.GetFadePoint2, FadeTime_Out, _dX) Then Return True

                        If CheckTimes(b.GetDelayPoint1, FadeTime_Out, _dX) Then Return True
                        If CheckTimes(b.GetDelayPoint2, FadeTime_Out, _dX) Then Return True
                        If CheckTimes(b.GetDelayPoint1, FadeTime_In, _dX) Then Return True
                        If CheckTimes(b.GetDelayPoint2, FadeTime_In, _dX) Then Return True

                        ' Targets use their live StartTime and LengthTime rather than the memo
                        ' values used for the selected scene.
                        Dim StartTime = b.StartTime
                        Dim EndTime = b.StartTime + b.LengthTime

                        If CheckTimes(StartTime, FadeTime_Out, _dX) Then Return True
                        If CheckTimes(StartTime, FadeTime_In, _dX) Then Return True
                        If CheckTimes(EndTime, FadeTime_Out, _dX) Then Return True
                        If CheckTimes(EndTime, FadeTime_In, _dX) Then Return True
                    End If
                Next
            End If
        Next

        ' Reached when nothing matched, which includes the case where no selected block is a
        ' scene.
        Return False
    End Function
End Class
