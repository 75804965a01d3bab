' Moves the selected blocks sideways by dragging, and gets the pixel offset from a block-times
' snap tool. MouseDown takes the selection, lets the snap tool store memo positions and begins a
' "Move Events" undo action. Each left-button MouseMove rewrites start times from memo plus
' offset. MouseUp ends that undo action, checks auto crossfades on video tracks, re-sorts keys and
' recalculates keyframes.
Option Strict On
Option Explicit On

Imports V3D
Imports Rentelin.Shared

Public Class TSequencerTool_MoveBlocks
    Inherits TSequencerEditorBaseTool
    Private memPoint As Point
    Private blocklist As New List(Of TBaseBlock)
    Private snapTool As TSequencerSnapTool_Base
    Public Sub New(ByVal mTimeLine As TimeLineControl)
        TimeLine = mTimeLine
        Me.snapTool = New TSequencerSnapTool_BlockTimes(TimeLine)
    End Sub
    Public Overrides Sub MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        memPoint = e.Location
        blocklist = TimeLine.GetSelectedBlocks()
        ' The snap tool must see the press before any move, because it fills the Memo_StartTime
        ' values that MoveSelectedBlocks reads.
        Me.snapTool.MouseDown(sender, e)
        Handled = False
        UndoRedo.UndoManager.BeginAction("Move Events")
    End Sub
    Public Overrides Sub MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Called first so that GetDeltaPixel reflects this move.
        Me.snapTool.MouseMove(sender, e)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim deltaPoint As Point = e.Location - CType(memPoint, Size)
            MoveSelectedBlocks(Me.snapTool.GetDeltaPixel)
            Handled = True
        End If
    End Sub
    Public Overrides Sub MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Me.snapTool.MouseUp(sender, e)
        For Each block As TBaseBlock In blocklist
            ' Only video blocks trigger crossfade checks, and the cast expects their parent track
            ' to be a TTrack_Video.
            If TypeOf (block) Is TBlock_VideoFile Then
                DirectCast(block.ParentTrack, TTrack_Video).CheckAutoCrossfades()
            End If
        Next
        UndoRedo.UndoManager.EndAction()
        TimeLine.Sequence.SortAllKeysByTime()
        TimeLine.Sequence.CalculateKeyFrames()
    End Sub

    ''' <summary>
    ''' Positions are absolute from the memo, not incremental, so repeated moves do not accumulate.
    ''' Example: memo 10 s and a 40 px offset at 0.05 s per pixel give 12 s. Each block is clamped
    ''' to 0 separately, so a group pushed past zero loses its spacing.
    ''' </summary>
    Private Sub MoveSelectedBlocks(ByVal pixelDelta As Integer)
        'Zum Verschieben muss word erneut über die Liste aus MouseDown angewiesen werden, da sich sonst der objctverweis ändert.
        Dim timeDelta As Double = TimeLine.PixelToTime(pixelDelta)
        For Each block As TBaseBlock In blocklist
            If TypeOf (block) Is TBlock_Keyframe Then
                With DirectCast(block, TBlock_Keyframe)
                    ' Initial keyframes never move.
                    If .InitialKey Then
                        Continue For
                    End If
                End With
            End If

            'Wichtig für UndoManager 
            UndoRedo.UndoManager.BeforePropertyChange(block, NameOf(block.StartTime))

            block.StartTime = block.Memo_StartTime + timeDelta
            If block.StartTime < 0 Then
                block.StartTime = 0
            End If
        Next
    End Sub
End Class
