' Duplicates the selected timeline blocks when the user drags with Ctrl held, then moves the
' copies. Once the press has travelled more than three pixels sideways, Clone_Blocks adds the
' copies to their tracks under one undo action. A TSequencerTool_MoveBlocks instance then receives
' that event as its press, plus all later moves and the release.
Imports V3D
Imports Rentelin.[Shared]

Public Class TSequencerTool_CloneBlocks
    Inherits TSequencerEditorBaseTool
    Dim Command_MoveBlocks As TSequencerTool_MoveBlocks
    Dim Point_Down As Point
    ''' <summary>
    ''' True once the copies exist and the move tool drives the drag; it is reset on each press.
    ''' </summary>
    Dim moving As Boolean = False

    Public Sub New(ByVal mTimeLine As TimeLineControl)
        MyBase.New()
        TimeLine = mTimeLine
    End Sub

    Public Overrides Sub MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Point_Down = e.Location
        moving = False
    End Sub

    Public Overrides Sub MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim tmpcursor As Cursor = Cursors.Default
        If e.Button = Windows.Forms.MouseButtons.None And My.Computer.Keyboard.CtrlKeyDown Then
            Dim bl As TBaseBlock = TimeLine.GetBlockAtPoint(e.Location)
            If Not (bl Is Nothing) Then
                ' Only a selected block under the cursor shows the clone cursor and marks the
                ' event handled.
                If bl.Selected Then
                    tmpcursor = Cursors.PanEast
                    Me.Handled = True
                End If
            End If
            Cursor.Current = tmpcursor
        ElseIf e.Button = Windows.Forms.MouseButtons.Left And My.Computer.Keyboard.CtrlKeyDown Then
            ' The three-pixel sideways threshold keeps a Ctrl-click from cloning, and moving stops
            ' a second clone within the same drag.
            If Math.Abs((e.Location - Point_Down).X) > 3 And moving = False Then
                Clone_Blocks()
                Command_MoveBlocks = New TSequencerTool_MoveBlocks(Me.TimeLine)
                Command_MoveBlocks.MouseDown(sender, e)
                moving = True
            End If
            If moving Then Command_MoveBlocks.MouseMove(sender, e)
            Cursor.Current = tmpcursor
        End If
    End Sub

    Public Overrides Sub MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Ends the move of the copies, which closes the undo action the move tool opened.
        If moving Then Command_MoveBlocks.MouseUp(sender, e)
        ' Runs on every release, whether or not anything was cloned, rechecking automatic
        ' crossfades on the parent track of each selected video block.
        For Each v As TBaseBlock In TimeLine.GetSelectedBlocks
            If TypeOf v Is TBlock_VideoFile Then
                DirectCast(v.ParentTrack, TTrack_Video).CheckAutoCrossfades()
            End If
        Next

    End Sub

    Private Sub Clone_Blocks()
        Dim BlockList As List(Of TBaseBlock) = TimeLine.GetSelectedBlocks
        Dim CopiedBlocks As New List(Of TBaseBlock)
        For i As Integer = 0 To BlockList.Count - 1
            Dim NewBlock As TBaseBlock = BlockList(i).Clone(True)
            CopiedBlocks.Add(NewBlock)
            ' The copies become the selection and the originals are deselected.
            NewBlock.Selected = True
            BlockList(i).Selected = False
        Next

        UndoRedo.UndoManager.BeginAction("Clone Blocks")
        For Each _block As V3D.TBaseBlock In CopiedBlocks
            _block.ParentTrack.Blocks.Add(_block)
            ' Each copy is added to its own ParentTrack's block list and registered with the undo
            ' manager.
            UndoRedo.UndoManager.AddObject(_block.ParentTrack.Blocks, _block)
        Next
        UndoRedo.UndoManager.EndAction()
    End Sub
End Class
