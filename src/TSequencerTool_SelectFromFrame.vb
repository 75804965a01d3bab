Option Strict On
Option Explicit On

''' <summary>
''' Selects blocks by dragging a frame with the right button.
''' </summary>
Public Class TSequencerTool_SelectFromFrame
    Inherits TSequencerEditorBaseTool
    ''' <summary>
    ''' Set only in MouseMove once the pointer passes the drag threshold and cleared on each right
    ''' press, so MouseUp selects only after a real drag.
    ''' </summary>
    Private framedraged As Boolean = False
    ''' <summary>
    ''' Location of the last press of any button, used in MouseMove as the origin for the drag
    ''' distance.
    ''' </summary>
    Private memPoint As Point
    Public Sub New(ByVal mTimeLine As TimeLineControl)
        TimeLine = mTimeLine
    End Sub
    ''' <summary>
    ''' Handled is reset on every press so the press itself is never claimed; only a right press
    ''' starts a new frame corner.
    ''' </summary>
    Public Overrides Sub MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        memPoint = e.Location
        Handled = False
        If e.Button = Windows.Forms.MouseButtons.Right Then
            framedraged = False
            TimeLine.SelectionFrame_SetPoint1(e.Location)
        End If
    End Sub
    Public Overrides Sub MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Right Then
            TimeLine.SelectionFrame_SetPoint2(e.Location)
            TimeLine.UpdateTimeLine(TimeLineControl.TimeLineViewTypes.BlockView)
            ' Example: a press at (10,10) with the pointer now at (13,11) gives a delta of (3,1),
            ' which counts as a drag.
            Dim deltaPoint As Point = e.Location - CType(memPoint, Size)
            ' Only movement of more than 2 px on either axis counts as a drag. A smaller movement
            ' leaves MouseUp doing nothing.
            If Math.Abs(deltaPoint.X) > 2 Or Math.Abs(deltaPoint.Y) > 2 Then
                framedraged = True
                Handled = True
            End If
        End If

    End Sub
    Public Overrides Sub MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Right AndAlso framedraged Then
            ' The selection is taken from the frame, the view is redrawn, and only then is the
            ' frame cleared.
            TimeLine.SelectFromRect()
            TimeLine.UpdateTimeLine(TimeLineControl.TimeLineViewTypes.BlockView)
            TimeLine.SelectionFrame_Reset()
            Handled = True
        End If
    End Sub
End Class
