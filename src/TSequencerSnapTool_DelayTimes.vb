Option Explicit On
Option Strict Off

Imports V3D

''' <summary>
''' Snaps the delay points of selected scenes to the delay points, fade points and edges of
''' unselected scenes.
''' </summary>
Public Class TSequencerSnapTool_DelayTimes
    Inherits TSequencerSnapTool_Base


    Public Sub New(ByVal Timeline As TimeLineControl)
        MyBase.New(Timeline)
    End Sub


    Protected Overrides Function CheckSnap(mouseLocation As Point) As Boolean
        Dim deltaX As Integer = mouseLocation.X - memPoint.X
        For Each selObj As TBaseBlock In Me._selectedBlocks
            ' Only selected scenes take part. Other selected blocks are ignored.
            If TypeOf selObj Is TBlock_Scene Then
                Dim sceneSelObj As TBlock_Scene = DirectCast(selObj, TBlock_Scene)
                ' Delay start is start + fade in + delay in, and delay end is end − fade out −
                ' delay out. A scene at 10 s, 20 s long, with fades of 2 s and delays of 1 s, has
                ' its delay points at 13 s and 27 s. Start, length, fade and delay values come from
                ' the memo and the copy taken at mouse down, as the drag may move the block.
                Dim selObjDelayStartTime As Double = sceneSelObj.Memo_StartTime + sceneSelObj.tempFadeOptions.FadeTime_In + sceneSelObj.tempFadeOptions.DelayTime_In
                Dim selObjDelayEndTime As Double = sceneSelObj.Memo_StartTime + sceneSelObj.Memo_Lenght - sceneSelObj.tempFadeOptions.FadeTime_Out - sceneSelObj.tempFadeOptions.DelayTime_Out
                For Each block As TBaseBlock In Me._allBlocks
                    If block.Selected = False And TypeOf block Is TBlock_Scene Then
                        Dim scene As TBlock_Scene = DirectCast(block, TBlock_Scene)
                        Dim blockDelayStartTime As Double = scene.GetDelayPoint1()
                        Dim blockDelayEndTime As Double = scene.GetDelayPoint2()
                        ' The first match wins, so delay points have priority over fade points,
                        ' and fade points over block edges.
                        If CheckTimes(blockDelayStartTime, selObjDelayStartTime, deltaX) Then Return True
                        If CheckTimes(blockDelayEndTime, selObjDelayEndTime, deltaX) Then Return True
                        If CheckTimes(blockDelayStartTime, selObjDelayEndTime, deltaX) Then Return True
                        If CheckTimes(blockDelayEndTime, selObjDelayStartTime, deltaX) Then Return True

                        Dim blockFadeStartTime As Double = scene.GetFadePoint1()
                        Dim blockFadeEndTime As Double = scene.GetFadePoint2()
                        If CheckTimes(blockFadeStartTime, selObjDelayStartTime, deltaX) Then Return True
                        If CheckTimes(blockFadeEndTime, selObjDelayStartTime, deltaX) Then Return True
                        If CheckTimes(blockFadeStartTime, selObjDelayEndTime, deltaX) Then Return True
                        If CheckTimes(blockFadeEndTime, selObjDelayEndTime, deltaX) Then Return True

                        Dim blockStartTime As Double = block.StartTime
                        Dim blockEndTime As Double = block.StartTime + block.LengthTime
                        If CheckTimes(blockStartTime, selObjDelayStartTime, deltaX) Then Return True
                        If CheckTimes(blockEndTime, selObjDelayStartTime, deltaX) Then Return True
                        If CheckTimes(blockStartTime, selObjDelayEndTime, deltaX) Then Return True
                        If CheckTimes(blockEndTime, selObjDelayEndTime, deltaX) Then Return True
                    End If
                Next
            End If
        Next
        Return False
    End Function
End Class
