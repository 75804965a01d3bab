' Computes the horizontal drag offset, in pixels, for the selected timeline blocks, and can snap
' it so that a selected block's time lands on a nearby time of another block. MouseDown records
' the press point, the selected and all blocks, and each selected block's start, length and fade
' values in their memo and temp fields. MouseMove then sets _currentDelta either from the raw
' mouse offset or, when a subclass's CheckSnap reports a hit, from the _lastDelta that CheckTimes
' wrote. Callers read the result through GetDeltaPixel after each MouseMove, so MouseDown must run
' first for the lists and memo values to be valid.
Option Strict Off
Option Explicit On

Imports V3D

Public MustInherit Class TSequencerSnapTool_Base
    Private _timeLine As TimeLineControl

    ''' <summary>
    ''' Press location; every delta is measured from here, not from the previous move.
    ''' </summary>
    Protected memPoint As Point
    ''' <summary>
    ''' _currentDelta is the value handed out; _lastDelta holds either the last raw delta or the
    ''' snapped delta that CheckTimes set, and is reused while a snap holds.
    ''' </summary>
    Protected _currentDelta As Integer
    Protected _lastDelta As Integer
    Public Sub New(ByVal Timeline As TimeLineControl)
        _timeLine = Timeline
    End Sub

    ''' <summary>
    ''' Tolerance on each side, inclusive: with 5, a selected point within 5 px of a target snaps.
    ''' </summary>
    Public Property SnapRadiusPixel As Integer = 5
    Protected _selectedBlocks As List(Of TBaseBlock) = New List(Of TBaseBlock)
    Protected _allBlocks As List(Of TBaseBlock) = New List(Of TBaseBlock)

    Public Sub MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        memPoint = e.Location
        _selectedBlocks = _timeLine.GetSelectedBlocks()
        _allBlocks = _timeLine.GetAllBlocks()
        ' Reset so that GetDeltaPixel returns 0 until the first move; _lastDelta keeps its old
        ' value.
        _currentDelta = 0
        For Each block As TBaseBlock In Me._selectedBlocks
            block.Memo_Lenght = block.LengthTime
            block.Memo_StartTime = block.StartTime
            If TypeOf block Is TBlock_Scene Then
                With DirectCast(block, TBlock_Scene)
                    .tempFadeOptions = DirectCast(.FadeOptions.Clone(False), TBlockProperties_SceneFadeDelay)
                End With
            ElseIf TypeOf block Is TBlock_VideoFile Then
                With DirectCast(block, TBlock_VideoFile)
                    .TempFadeTime_In = .FadeTime_In
                    .TempfadeTime_Out = .FadeTime_Out
                End With
            ElseIf TypeOf block Is TBlock_AudioFile Then
                With DirectCast(block, TBlock_AudioFile)
                    .TempFadeTime_In = .FadeTime_In
                    .TempfadeTime_Out = .FadeTime_Out
                End With
            End If
        Next
    End Sub
    Public Sub MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Only left-button moves change the delta. Snapping is skipped while timeline snapping is
        ' off or Alt is held. Unsnapped example: press at X=100 and pointer at X=140 give a delta
        ' of 40.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If _timeLine.SnappingEnabled AndAlso CheckSnap(e.Location) And Not My.Computer.Keyboard.AltKeyDown Then
                _currentDelta = _lastDelta
            Else
                _currentDelta = e.Location.X - Me.memPoint.X
                _lastDelta = _currentDelta
            End If
        End If
    End Sub
    ''' <summary>
    ''' Implementations return True right after a CheckTimes hit, so _lastDelta already holds the
    ''' snapped delta.
    ''' </summary>
    Protected MustOverride Function CheckSnap(ByVal mouseLocation As Point) As Boolean
    Public Sub MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    End Sub
    Public Function GetDeltaPixel() As Integer
        Return Me._currentDelta
    End Function

    ''' <summary>
    ''' Both times are turned into view pixels after subtracting TimeLeft, and deltaX is added to
    ''' the selected one. Example: the target is at 200 px, the selected point is at 150 + 47 = 197,
    ''' and the radius is 5, so this is a hit. _lastDelta then becomes the pixel width of the time
    ''' gap (about 50), so the block lands on the target instead of at 47.
    ''' </summary>
    Protected Function CheckTimes(ByVal timeNonSelelectObject As Double, ByVal timeSelectObject As Double, ByVal deltaX As Integer)
        Dim pixelNonSelectObject As Integer = _timeLine.TimeToPixel(timeNonSelelectObject - _timeLine.TimeLeft)
        Dim pixelselectObject As Integer = _timeLine.TimeToPixel(timeSelectObject - _timeLine.TimeLeft) + deltaX
        If pixelselectObject - SnapRadiusPixel <= pixelNonSelectObject And pixelselectObject + SnapRadiusPixel >= pixelNonSelectObject Then
            Me._lastDelta = Me.TimeDeltaToPixel(timeNonSelelectObject, timeSelectObject)
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Converts a time distance, so TimeLeft is not subtracted here.
    ''' </summary>
    Private Function TimeDeltaToPixel(targetTime As Double, sourceTime As Double) As Integer
        Dim num As Double = targetTime - sourceTime
        Return _timeLine.TimeToPixel(num)
    End Function
End Class
