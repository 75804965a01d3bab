' Snaps a block drag to the edges of unselected blocks. For each selected block, its start and end
' from the mouse-down memo are tested against the start and end of each unselected block; for
' scene blocks, their fade and delay points are tested as well. The first hit ends the search, and
' CheckTimes has by then recorded the snapped delta. When several targets lie within the radius,
' the order of the lists and of the checks decides which one wins.
Option Strict Off
Option Explicit On

Imports V3D


Public Class TSequencerSnapTool_BlockTimes
    Inherits TSequencerSnapTool_Base

    Public Sub New(ByVal Timeline As TimeLineControl)
        MyBase.New(Timeline)
    End Sub

    Protected Overrides Function CheckSnap(mouseLocation As Point) As Boolean
        Dim deltaX As Integer = mouseLocation.X - memPoint.X
        For Each selObj As TBaseBlock In Me._selectedBlocks
            Dim selObjStartTime As Double = selObj.Memo_StartTime
            ' Memo values keep the candidate at its pre-drag position; CheckTimes adds deltaX to
            ' get its current screen position.
            Dim selObjEndTime As Double = selObj.Memo_StartTime + selObj.Memo_Lenght
            For Each block As TBaseBlock In Me._allBlocks
                ' Selected blocks move with the drag, so they are not used as targets; otherwise a
                ' block would snap to itself.
                If Not block.Selected Then
                    Dim blockStartTime As Double = block.StartTime
                    Dim blockEndTime As Double = block.StartTime + block.LengthTime
                    ' The four pairings are start to start, end to end, selected start after the
                    ' other's end, and selected end before the other's start.
                    If CheckTimes(blockStartTime, selObjStartTime, deltaX) Then Return True
                    If CheckTimes(blockEndTime, selObjEndTime, deltaX) Then Return True
                    If CheckTimes(blockEndTime, selObjStartTime, deltaX) Then Return True
                    If CheckTimes(blockStartTime, selObjEndTime, deltaX) Then Return True
                    If TypeOf block Is TBlock_Scene Then
                        With DirectCast(block, TBlock_Scene)
                            ' Scene fade and delay points are tested against both the selected
                            ' start and the selected end.
                            Dim blockFadeEnd As Double = .GetFadePoint1()
                            Dim blockFadeStart As Double = .GetFadePoint2()
                            If CheckTimes(blockFadeEnd, selObjStartTime, deltaX) Then Return True
                            If CheckTimes(blockFadeStart, selObjStartTime, deltaX) Then Return True
                            If CheckTimes(blockFadeEnd, selObjEndTime, deltaX) Then Return True
                            If CheckTimes(blockFadeStart, selObjEndTime, deltaX) Then Return True
                            Dim blockDelayEnd As Double = .GetDelayPoint1()
                            Dim blockDelayStart As Double = .GetDelayPoint2()
                            If CheckTimes(blockDelayEnd, selObjStartTime, deltaX) Then Return True
                            If CheckTimes(blockDelayStart, selObjStartTime, deltaX) Then Return True
                            If CheckTimes(blockDelayEnd, selObjEndTime, deltaX) Then Return True
                            If CheckTimes(blockDelayStart, selObjEndTime, deltaX) Then Return True
                        End With
                    End If
                End If
            Next
        Next
        Return False
    End Function
End Class
