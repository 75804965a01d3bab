' Pans the timeline with the middle mouse button. Each move shifts TimeLeft by the pointer travel
' converted to time, clamps it at zero, redraws blocks and tracks and syncs the horizontal
' scrollbar. MouseUp refreshes both views and restores the cursor that MouseDown changed.
Option Strict On
Option Explicit On

Public Class TSequencerTool_MoveTimeline
    Inherits TSequencerEditorBaseTool
    Private memPoint As Point
    Public Sub New(ByVal mTimeLine As TimeLineControl)
        TimeLine = mTimeLine
    End Sub
    Public Overrides Sub MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        memPoint = e.Location
        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Hand
    End Sub

    Public Overrides Sub MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Middle Then
            Dim deltaPoint As Point = e.Location - CType(memPoint, Size)
            Dim deltaTime As Single = CSng(TimeLine.PixelToTime(deltaPoint.X))
            Dim deltaY As Single = CSng(TimeLine.PixelToTime(deltaPoint.Y))
            ' The reference point moves on every event, so each step uses only the travel since
            ' the last event. Example: moving right 20 px at 0.1 s per pixel lowers TimeLeft by 2
            ' s, so the content follows the pointer.
            memPoint = e.Location
            TimeLine.TimeLeft -= deltaTime
            ' The view cannot start before time zero.
            If TimeLine.TimeLeft < 0 Then
                TimeLine.TimeLeft = 0
            End If
            TimeLine.UpdateTimeLine(TimeLineControl.TimeLineViewTypes.BlockView Or TimeLineControl.TimeLineViewTypes.TrackView)
            Handled = True
            TimeLine.SetHScrollBar(TimeLine.TimeLeft)
        End If
    End Sub

    Public Overrides Sub MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        TimeLine.RefreshTimeLine(TimeLineControl.TimeLineViewTypes.BlockView Or TimeLineControl.TimeLineViewTypes.TrackView)
        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
    End Sub
End Class
