Imports Depence_2
Imports V3D
Imports Xunit

' The show sequencer screen, driven as a user drives it: its menus and buttons, the ruler and the
' block view under the mouse.
Public Class SequencerTests
    Implements IDisposable

    Private ReadOnly screen As frmScreen_SequencerTimeLine
    Private ReadOnly seq As TSequence
    Private ReadOnly main As frmMain
    Private ReadOnly file As IO.FileInfo = BehindTheCheck.NewProjectFile()

    ' A fresh project with its one sequence, opened in the screen as the show repository opens it.
    Public Sub New()
        main = BehindTheCheck.Start()
        Assert.True(Core.GUIActionControl.OpenRecentProject(file))
        seq = Core.Session.Project.GetAllSequences().Single()
        screen = New frmScreen_SequencerTimeLine
        screen.Show()
        TEvent.Raise_LoadSequenceInSequencerForm(seq)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        HoldCtrl(False)
        BehindTheCheck.Answer = Nothing
        screen.Close()
        Core.CloseSession()
    End Sub

    ' The block view; it places the tracks and blocks where they are drawn.
    Private ReadOnly Property Blocks As Control
        Get
            Return screen.TimeLine1.pBlock
        End Get
    End Property

    Private Sub Repaint()
        screen.TimeLine1.Refresh()
        Application.DoEvents()
    End Sub

    ' The pixel of a time in the block view; each track row is 40 pixels high.
    Private Function X(ByVal seconds As Double) As Integer
        Return screen.TimeLine1.TimeToPixel(seconds - screen.TimeLine1.TimeLeft)
    End Function

    Private Shared Function Row(ByVal index As Integer) As Integer
        Return index * 40 + 20
    End Function

    Private Sub Mouse(ByVal what As String, ByVal button As MouseButtons, ByVal px As Integer, ByVal py As Integer)
        BehindTheCheck.Invoke(screen.TimeLine1, "pBlock_Mouse" & what, Blocks, New MouseEventArgs(button, If(what = "Move", 0, 1), px, py, 0))
    End Sub

    ' The pointer comes to the place, the left button is pressed there, dragged and let go.
    Private Sub Drag(ByVal fromX As Integer, ByVal toX As Integer, ByVal py As Integer)
        Drag(fromX, toX, py, py)
    End Sub

    Private Sub Drag(ByVal fromX As Integer, ByVal toX As Integer, ByVal py As Integer, ByVal hoverY As Integer)
        Repaint()
        Mouse("Move", MouseButtons.None, fromX, hoverY)
        Mouse("Down", MouseButtons.Left, fromX, py)
        ' The pointer passes every fourth pixel on its way, as a hand's drag reports it.
        Dim stepX As Integer = If(toX >= fromX, 4, -4)
        For px As Integer = fromX + stepX To toX Step stepX
            Mouse("Move", MouseButtons.Left, px, py)
        Next
        Mouse("Move", MouseButtons.Left, toX, py)
        Mouse("Up", MouseButtons.Left, toX, py)
        Repaint()
    End Sub

    ' The Ctrl key as the keyboard reports it to Windows Forms under Mono.
    Private Shared Sub HoldCtrl(ByVal down As Boolean)
        Dim x11 As Type = GetType(Control).Assembly.GetType("System.Windows.Forms.XplatUIX11")
        Dim keyboard As Object = x11.GetField("Keyboard", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).GetValue(Nothing)
        If keyboard Is Nothing Then Return
        Dim keys As Byte() = CType(keyboard.GetType().GetField("key_state_table", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(keyboard), Byte())
        keys(Windows.Forms.Keys.ControlKey) = If(down, CByte(&H80), CByte(0))
    End Sub

    ' A scene track, dropped from the scene list on the track view.
    Private Function AddSceneTrack() As TTrack_Scenes
        Dim scene As New TScene With {.Name = "Intro"}
        BehindTheCheck.Invoke(screen, "TimeLine1_OnTrackView_DragDrop", screen.TimeLine1.pTrack, DragArgs(New DataObject(GetType(TScene).FullName, scene), 10, Row(0)))
        Return CType(seq.TracksInHirachy.Last(), TTrack_Scenes)
    End Function

    Private Shared Function DragArgs(ByVal data As IDataObject, ByVal px As Integer, ByVal py As Integer) As DragEventArgs
        Return New DragEventArgs(data, 0, px, py, DragDropEffects.Copy Or DragDropEffects.Move, DragDropEffects.None)
    End Function

    ' A scene block drawn on the first track from one time to another.
    Private Function DrawBlock(ByVal fromTime As Double, ByVal toTime As Double, Optional ByVal track As Integer = 0) As TBaseBlock
        Drag(X(fromTime), X(toTime), Row(track))
        Return seq.TracksInHirachy(track).Blocks.Last()
    End Function

    <Fact>
    Public Sub OpeningASequenceShowsItInItsOwnTab()
        Assert.Same(seq, screen.TimeLine1.Sequence)
        Assert.Equal("Sequence", screen.BG1.Items(screen.BG1.SelectedIndex).Text)
        ' Opened again, it keeps its one tab.
        TEvent.Raise_LoadSequenceInSequencerForm(seq)
        Assert.Equal(1, screen.BG1.Items.Count)
    End Sub

    ' Windows > Show Sequencer, as the user opens it: floating, at its default size.
    Private Function ShowSequencer() As frmScreen_SequencerTimeLine
        Dim item = OpenMenu(main.WindowsToolStripMenuItem).OfType(Of ToolStripMenuItem)().Single(Function(i) TypeOf i.Tag Is frmScreen_SequencerTimeLine)
        item.PerformClick()
        Return CType(item.Tag, frmScreen_SequencerTimeLine)
    End Function

    <Fact>
    Public Sub ShowSequencerShowsTheProjectsSequenceKeptThroughSaveAndOpen()
        Assert.Same(seq, ShowSequencer().TimeLine1.Sequence)
        AddSceneTrack()
        DrawBlock(2, 6)
        SaveAndOpenAgain(file)

        Dim track As TBaseTrack = Assert.Single(ShowSequencer().TimeLine1.Sequence.TracksInHirachy)
        Assert.IsType(Of TTrack_Scenes)(track)
        Assert.Equal("Intro", track.Name)
        Dim block As TBaseBlock = Assert.IsType(Of TBlock_Scene)(Assert.Single(track.Blocks))
        Assert.InRange(block.StartTime, 1.9, 2.1)
        Assert.InRange(block.LengthTime, 3.9, 4.1)
    End Sub

    <Fact>
    Public Sub TheNarrowFloatingSequencerShowsASequenceDroppedOnIt()
        Dim shown As frmScreen_SequencerTimeLine = ShowSequencer()
        Assert.Equal(0, shown.TimeLine1.HScrollBar1.Width)
        Dim data As New DataObject(GetType(TSequence).FullName, seq)
        BehindTheCheck.Invoke(shown, "BG1_DragDrop", shown.BG1, DragArgs(data, 5, 5))
        ' The overview bar draws on a thread of its own.
        Threading.Thread.Sleep(500)
        Application.DoEvents()
        Assert.Same(seq, shown.TimeLine1.Sequence)
        ' Without width the bar keeps a usable view width, to draw with once it is made larger.
        Assert.False(Double.IsNaN(shown.TimeLine1.HScrollBar1.ViewWidth))
    End Sub

    <Fact>
    Public Sub TheTrackMenuAddsAnAudioTrack()
        screen.AudioTrackToolStripMenuItem.PerformClick()
        Dim track As TBaseTrack = Assert.Single(seq.TracksInHirachy)
        Assert.IsType(Of TTrack_Audio)(track)
        Assert.Equal(screen.AudioTrackToolStripMenuItem.Text, track.Name)
    End Sub

    <Fact>
    Public Sub AVideoTracksSettingsPickTheVideoSourceItPlays()
        Core.Session.Project.VideoSources.Add(New TMediaPlayerSource With {.Name = "Clip"})
        screen.VideoTrackToolStripMenuItem.PerformClick()
        ' A click on the track shows it in the object settings, whose Video Source row drops down the project's sources.
        Repaint()
        BehindTheCheck.Invoke(screen, "TimeLine1_OnTrackView_MouseDown", screen.TimeLine1.pTrack, New MouseEventArgs(MouseButtons.Left, 1, 10, Row(0), 0))
        Dim window = BehindTheCheck.Screen(Of frmScreen_ObjectSettings)()
        Try
            BehindTheCheck.OpenRow(window.Controls.Find("SnPropertyGrid1", True).Cast(Of SNPropertyGrid)().Single(), "VideoSource", pick:="Clip")
        Finally
            window.Hide()
        End Try
        Assert.Same(Core.Session.Project.VideoSources.Single(), DirectCast(seq.TracksInHirachy.Single(), TTrack_Video).VideoSource)
    End Sub

    <Fact>
    Public Sub AVideoTracksSourceIsKeptWhenTheProjectIsSavedAndOpened()
        Core.Session.Project.VideoSources.AddRange({New TMediaPlayerSource With {.Name = "Intro"}, New TMediaPlayerSource With {.Name = "Show"}})
        screen.VideoTrackToolStripMenuItem.PerformClick()
        DirectCast(seq.TracksInHirachy.Single(), TTrack_Video).VideoSource = Core.Session.Project.VideoSources(1)
        SaveAndOpenAgain(file)
        Dim track = DirectCast(Core.Session.Project.GetAllSequences().Single().TracksInHirachy.Single(), TTrack_Video)
        Assert.Same(Core.Session.Project.VideoSources(1), track.VideoSource)
    End Sub

    <Fact>
    Public Sub DroppingASceneOnTheTrackViewAddsItsSceneTrack()
        Dim track As TTrack_Scenes = AddSceneTrack()
        Assert.Equal("Intro", track.Name)
        Assert.Equal("Intro", track.Scene.Name)
    End Sub

    <Fact>
    Public Sub DrawingOnASceneTrackAddsASceneBlock()
        AddSceneTrack()
        Dim block As TBaseBlock = DrawBlock(2, 6)
        Assert.IsType(Of TBlock_Scene)(block)
        Assert.InRange(block.StartTime, 1.9, 2.1)
        Assert.InRange(block.LengthTime, 3.9, 4.1)
        Assert.True(block.Selected)
    End Sub

    <Fact>
    Public Sub DroppingAnAudioFileOnTheAudioTrackAddsAnAudioBlock()
        screen.AudioTrackToolStripMenuItem.PerformClick()
        Repaint()
        Dim data As New DataObject(DataFormats.FileDrop, New String() {"/music/intro.wav"})
        BehindTheCheck.Invoke(screen, "TimeLine1_OnBlockView_DragEnter", Blocks, DragArgs(data, X(3), Row(0)))
        BehindTheCheck.Invoke(screen, "TimeLine1_OnBlockView_DragOver", Blocks, DragArgs(data, X(3), Row(0)))
        BehindTheCheck.Invoke(screen, "TimeLine1_OnBlockView_DragDrop", Blocks, DragArgs(data, X(3), Row(0)))
        Dim block As TBlock_AudioFile = Assert.IsType(Of TBlock_AudioFile)(Assert.Single(seq.TracksInHirachy(0).Blocks))
        Assert.Equal("/music/intro.wav", block.FileName)
        Assert.InRange(block.StartTime, 2.9, 3.1)
    End Sub

    <Fact>
    Public Sub DraggingASelectedBlockMovesIt()
        AddSceneTrack()
        Dim block As TBaseBlock = DrawBlock(2, 6)
        Drag(X(4), X(7), Row(0))
        Assert.InRange(block.StartTime, 4.9, 5.1)
        Assert.InRange(block.LengthTime, 3.9, 4.1)
    End Sub

    <Fact>
    Public Sub DraggingTheEndOfABlockResizesIt()
        AddSceneTrack()
        Dim block As TBaseBlock = DrawBlock(2, 6)
        Drag(X(6), X(9), Row(0))
        Assert.InRange(block.StartTime, 1.9, 2.1)
        Assert.InRange(block.LengthTime, 6.9, 7.1)
    End Sub

    <Fact>
    Public Sub DraggingTheStartOfABlockPastZeroKeepsItsEnd()
        AddSceneTrack()
        Dim block As TBaseBlock = DrawBlock(2, 6)
        Drag(X(2), X(-1), Row(0))
        Assert.Equal(0.0, block.StartTime)
        Assert.InRange(block.LengthTime, 5.9, 6.1)
    End Sub

    <Fact>
    Public Sub CtrlDraggingABlockClonesIt()
        AddSceneTrack()
        Dim block As TBaseBlock = DrawBlock(2, 6)
        HoldCtrl(True)
        Drag(X(4), X(12), Row(0))
        HoldCtrl(False)
        Dim blocks As List(Of TBaseBlock) = seq.TracksInHirachy(0).Blocks
        Assert.Equal(2, blocks.Count)
        Assert.InRange(block.StartTime, 1.9, 2.1)
        Dim copy As TBaseBlock = blocks.Single(Function(b) b IsNot block)
        Assert.InRange(copy.StartTime, 9.9, 10.1)
        Assert.InRange(copy.LengthTime, 3.9, 4.1)
    End Sub

    <Fact>
    Public Sub DeletingTheSelectedBlockAfterYesRemovesIt()
        AddSceneTrack()
        DrawBlock(2, 6)
        BehindTheCheck.Answer = Function(f)
                                    f.DialogResult = DialogResult.Yes
                                    Return True
                                End Function
        screen.DeleteSelectedToolStripMenuItem.PerformClick()
        Assert.Empty(seq.TracksInHirachy(0).Blocks)
    End Sub

    <Fact>
    Public Sub TheRulerMenuSetsTheLeftAndRightLocators()
        SetLocators(4, 12)
        Assert.InRange(seq.LeftLocator, 3.9, 4.1)
        Assert.InRange(seq.RightLocator, 11.9, 12.1)
        Assert.Equal(seq.LeftLocator, screen.TimeLine1.LeftLocator)
        Assert.Equal(seq.RightLocator, screen.TimeLine1.RightLocator)
    End Sub

    ' A right click on the ruler at the time opens the locator menu there.
    Private Sub RightClickRuler(ByVal seconds As Double)
        Dim e As New MouseEventArgs(MouseButtons.Right, 1, X(seconds), 5, 0)
        BehindTheCheck.Invoke(screen.TimeLine1, "pRuler_MouseDown", screen.TimeLine1.pRuler, e)
        BehindTheCheck.Invoke(screen.TimeLine1, "pRuler_MouseUp", screen.TimeLine1.pRuler, e)
        ' A click on an item closes the menu before the item does its work.
        screen.cmLocators.Close()
    End Sub

    Private Sub SetLocators(ByVal left As Double, ByVal right As Double)
        RightClickRuler(left)
        screen.SetLeftLocatorToolStripMenuItem.PerformClick()
        RightClickRuler(right)
        screen.SetRightLocatorToolStripMenuItem.PerformClick()
    End Sub

    <Fact>
    Public Sub PlayStopAndJumpToStartDriveTheSequence()
        screen.btnPlay.PerformClick()
        Assert.Equal(TSequence.SequencePlayStates.playing, seq.GetState)
        Assert.True(screen.btnPlay.Checked)
        screen.btnStop.PerformClick()
        Assert.Equal(TSequence.SequencePlayStates.stopped, seq.GetState)
        Assert.True(screen.btnStop.Checked)
        seq.SetSongPosition(30)
        screen.TimeLine1.TimeLeft = 25
        screen.btnJumpStart.PerformClick()
        Assert.Equal(0.0, seq.GetSongPosition())
        Assert.Equal(0.0, screen.TimeLine1.TimeLeft)
    End Sub

    <Fact>
    Public Sub TheLoopMenuSetsTheSequencesLoopMode()
        screen.chkLoopRegion.PerformClick()
        Assert.Equal(1, seq.LoopState)
        Assert.True(screen.chkLoopRegion.Checked)
        screen.chkLoopSequence.PerformClick()
        Assert.Equal(2, seq.LoopState)
        Assert.False(screen.chkLoopRegion.Checked)
        screen.chkLoopNone.PerformClick()
        Assert.Equal(0, seq.LoopState)
        Assert.Equal(screen.chkLoopNone.Text, screen.btnLoop.Text)
    End Sub

    <Fact>
    Public Sub AMovedBlockSnapsToTheEndOfItsNeighbour()
        AddSceneTrack()
        Dim first As TBaseBlock = DrawBlock(2, 6)
        Dim second As TBaseBlock = DrawBlock(10, 12)
        ' Let go 3 pixels short of the first block's end.
        Drag(X(11), X(11) - (X(10) - X(6)) + 3, Row(0))
        Assert.Equal(first.StartTime + first.LengthTime, second.StartTime, 3)
    End Sub

    <Fact>
    Public Sub WithSnappingOffABlockMovesWithThePointerOnly()
        AddSceneTrack()
        Dim first As TBaseBlock = DrawBlock(2, 6)
        Dim second As TBaseBlock = DrawBlock(10, 12)
        screen.btnSnapping.PerformClick()
        Assert.False(screen.TimeLine1.SnappingEnabled)
        Drag(X(11), X(11) - (X(10) - X(6)) + 3, Row(0))
        Assert.True(second.StartTime > first.StartTime + first.LengthTime + 0.01)
    End Sub

    <Fact>
    Public Sub TheBeatsBetweenTheLocatorsGiveTheBeatLinesTempo()
        SetLocators(2, 6)
        BehindTheCheck.Answer = Function(f)
                                    Dim box As TextBox = AllControls(f).OfType(Of TextBox)().FirstOrDefault()
                                    If box Is Nothing Then Return False
                                    box.Text = "6"
                                    f.DialogResult = DialogResult.OK
                                    Return True
                                    f.DialogResult = DialogResult.OK
                                    Return True
                                End Function
        RightClickRuler(3)
        screen.ComputeBpMBetweenLocatorsToolStripMenuItem.PerformClick()
        ' 6 beats in 4 seconds.
        Assert.InRange(seq.BeatLine_BeatsPerMinute, 89.0F, 91.0F)
        Assert.Equal(seq.LeftLocator, seq.BeatLine_StartTimeOffset)
    End Sub

    <Fact>
    Public Sub DeletingTheSelectedBlockAfterNoKeepsIt()
        AddSceneTrack()
        DrawBlock(2, 6)
        BehindTheCheck.Answer = Function(f)
                                    f.DialogResult = DialogResult.No
                                    Return True
                                End Function
        screen.DeleteSelectedToolStripMenuItem.PerformClick()
        Assert.Single(seq.TracksInHirachy(0).Blocks)
    End Sub

    <Fact>
    Public Sub UndoPutsAMovedBlockBack()
        AddSceneTrack()
        Dim block As TBaseBlock = DrawBlock(2, 6)
        Drag(X(4), X(7), Row(0))
        Rentelin.Shared.UndoRedo.UndoManager.Undo()
        Assert.InRange(block.StartTime, 1.9, 2.1)
    End Sub

    <Fact>
    Public Sub AClickOnTheRulerSetsTheSongPosition()
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, X(7), 5, 0)
        BehindTheCheck.Invoke(screen.TimeLine1, "pRuler_MouseDown", screen.TimeLine1.pRuler, e)
        Assert.InRange(seq.GetSongPosition(), 6.9, 7.1)
    End Sub

    <Fact>
    Public Sub TheSpaceKeyPlaysAndStops()
        BehindTheCheck.Invoke(screen, "OnKeyDown", New KeyEventArgs(Keys.Space))
        Assert.Equal(TSequence.SequencePlayStates.playing, seq.GetState)
        BehindTheCheck.Invoke(screen, "OnKeyDown", New KeyEventArgs(Keys.Space))
        Assert.Equal(TSequence.SequencePlayStates.stopped, seq.GetState)
    End Sub

    <Fact>
    Public Sub DraggingTheFadeInHandleSetsTheBlocksFadeIn()
        AddSceneTrack()
        Dim block As TBlock_Scene = CType(DrawBlock(2, 8), TBlock_Scene)
        ' The fade handles sit along the block's top edge.
        Drag(X(2), X(4), Row(0) - 15, Row(0) - 15)
        Assert.InRange(block.FadeOptions.FadeTime_In, 1.9, 2.1)
        Assert.InRange(block.StartTime, 1.9, 2.1)
        Assert.InRange(block.LengthTime, 5.9, 6.1)
    End Sub

    <Fact>
    Public Sub UndoPutsADraggedFadeInBack()
        AddSceneTrack()
        Dim block As TBlock_Scene = CType(DrawBlock(2, 8), TBlock_Scene)
        Drag(X(2), X(4), Row(0) - 15, Row(0) - 15)
        Rentelin.Shared.UndoRedo.UndoManager.Undo()
        Assert.Equal(0.0, block.FadeOptions.FadeTime_In)
        Assert.Single(seq.TracksInHirachy(0).Blocks)
    End Sub

    <Fact>
    Public Sub AFadeHandleSnapsToTheStartOfABlockOnAnotherTrack()
        AddSceneTrack()
        AddSceneTrack()
        Dim other As TBaseBlock = DrawBlock(10, 12, 0)
        Dim block As TBlock_Scene = CType(DrawBlock(8, 14, 1), TBlock_Scene)
        Drag(X(8), X(10) - 3, Row(1) - 15, Row(1) - 15)
        Assert.Equal(other.StartTime, block.StartTime + block.FadeOptions.FadeTime_In, 3)
    End Sub

    ' A block whose in delay fills it grows as its fade-in handle is dragged right, and its end
    ' snaps onto the start of a block on another track.
    <Fact>
    Public Sub AFadeHandleGrowingTheBlockSnapsItsEndToABlockOnAnotherTrack()
        AddSceneTrack()
        AddSceneTrack()
        Dim other As TBaseBlock = DrawBlock(18, 22, 0)
        Dim block As TBlock_Scene = CType(DrawBlock(10, 12, 1), TBlock_Scene)
        ' The in delay handle, along the block's bottom edge, is dragged to the block's end.
        Drag(X(10), X(12), Row(1) + 15)
        ' Let go with the end 3 pixels short of the other block's start.
        Drag(X(10), X(16) - 3, Row(1) - 15)
        Assert.Equal(other.StartTime, block.StartTime + block.LengthTime, 3)
    End Sub

    ' A block with a fade-in of 1 s whose out delay reaches back to its start: dragging that delay
    ' handle further left pushes the start along, and the in delay point snaps onto the end of a
    ' block on another track.
    <Fact>
    Public Sub ADelayHandlePushingTheStartSnapsTheInDelayPointToABlockOnAnotherTrack()
        AddSceneTrack()
        AddSceneTrack()
        Dim other As TBaseBlock = DrawBlock(2, 7, 0)
        Dim block As TBlock_Scene = CType(DrawBlock(10, 14, 1), TBlock_Scene)
        ' The fade-in handle on the top edge to 11 s, the out delay handle on the bottom edge to
        ' the start.
        Drag(X(10), X(11), Row(1) - 15)
        Drag(X(14), X(10), Row(1) + 15)
        ' Let go with the in delay point 3 pixels past the other block's end.
        Drag(X(10), X(6) + 3, Row(1) + 15)
        Assert.Equal(other.StartTime + other.LengthTime, block.StartTime + block.FadeOptions.FadeTime_In + block.FadeOptions.DelayTime_In, 3)
    End Sub

    <Fact>
    Public Sub ARightClickOnABlockSelectsItAndOpensTheBlockMenu()
        AddSceneTrack()
        Dim first As TBaseBlock = DrawBlock(2, 4)
        Dim second As TBaseBlock = DrawBlock(6, 8)
        Repaint()
        Mouse("Down", MouseButtons.Right, X(3), Row(0))
        Mouse("Up", MouseButtons.Right, X(3), Row(0))
        Assert.True(first.Selected)
        Assert.False(second.Selected)
        Assert.True(screen.cmMenuOnBlockView.Visible)
        Assert.True(screen.DeleteSelectedToolStripMenuItem.Enabled)
        screen.cmMenuOnBlockView.Close()
    End Sub

    ' A scene track stored from the programmer as "Intro": one fixture's dimmer at half.
    Private Function SceneTrackOfOneDimmer(ByVal programmer As frmScreen_Programmer) As TSceneItem
        SelectOnly(ShowControlTests.Fixture(101, 1))
        ShowControlTests.PickFirstColumn(programmer)
        ShowControlTests.FaderUp(programmer)
        TypeIn("Intro")
        screen.NewSceneTrackFromProgrammerToolStripMenuItem.PerformClick()
        Return Assert.Single(CType(seq.TracksInHirachy.Single(), TTrack_Scenes).Scene.Items)
    End Function

    ' In the fade path editor, the row's delay fader dragged from its start to the middle.
    Private Shared Function DragTheDelayToTheMiddle(ByVal editor As Form) As DControls.ProgressFader
        Dim fader = AllControls(editor).OfType(Of ctFadeDelayPathItem)().Single().vFader
        BehindTheCheck.Invoke(fader, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 1, 5, 0))
        BehindTheCheck.Invoke(fader, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, fader.Width \ 2, 5, 0))
        BehindTheCheck.Invoke(fader, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, fader.Width \ 2, 5, 0))
        Return fader
    End Function

    <Fact>
    Public Sub ASceneTracksSceneEditedInTheProgrammerTakesTheUpdatedDimmer()
        Dim programmer = BehindTheCheck.Screen(Of frmScreen_Programmer)()
        programmer.Show()
        Try
            Dim item As TSceneItem = SceneTrackOfOneDimmer(programmer)
            programmer.tsbRelease.PerformClick()

            ' Edit Scene from the track's menu loads the dimmer into the programmer and enables Update.
            Repaint()
            Click(screen.TimeLine1.pTrack, New Point(10, Row(0)), MouseButtons.Right)
            screen.cmMenuOnTrackView.Close()
            screen.EditSceneToolStripMenuItem1.PerformClick()
            Assert.InRange(CInt(DMX_Buffer.GetDMXOutput_ByChannel_Buffer4(0)), 125, 130)
            ShowControlTests.FaderUp(programmer)
            programmer.tsbUpdate.PerformClick()
            Assert.InRange(item.ChannelValue.Center, 0.95F, 1.0F)
            Assert.False(programmer.tsbUpdate.Enabled)
        Finally
            programmer.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub ASceneTrackStoredFromTheProgrammerKeepsItsWaveAsStoredThroughSaveAndOpen()
        Dim programmer = BehindTheCheck.Screen(Of frmScreen_Programmer)()
        programmer.Show()
        Try
            Dim wave = ShowControlTests.NewWave(programmer, ShowControlTests.Fixture(101, 1))
            TypeIn("Intro")
            screen.NewSceneTrackFromProgrammerToolStripMenuItem.PerformClick()
            Dim item As TSceneItem = Assert.Single(CType(seq.TracksInHirachy.Single(), TTrack_Scenes).Scene.Items)
            ' The programmer's wave repeated twice after the scene was stored: the scene's runs once.
            BehindTheCheck.Invoke(wave.nudCountEffect, "OnKeyDown", New KeyEventArgs(Keys.Up))
            Assert.Equal(1, item.ChannelValue.Effect.EffectCount)
            ' Saved and opened again, the scene still holds the stored wave: the default sine, once.
            SaveAndOpenAgain(file)
            Dim track = Assert.IsType(Of TTrack_Scenes)(ShowSequencer().TimeLine1.Sequence.TracksInHirachy.Single())
            Dim kept = Assert.IsType(Of TFXWave)(track.Scene.Items.Single().ChannelValue.Effect)
            Assert.Equal(1, kept.EffectCount)
            Assert.Equal(TFXWave.CreateSinus().KeyPointList.Select(Function(k) k.y), kept.KeyPointList.Select(Function(k) k.y))
        Finally
            programmer.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub CancelInTheFadePathEditorKeepsTheDelaysOfBothTabs()
        Dim programmer = BehindTheCheck.Screen(Of frmScreen_Programmer)()
        programmer.Show()
        Try
            Dim item As TSceneItem = SceneTrackOfOneDimmer(programmer)
            Repaint()
            Click(screen.TimeLine1.pTrack, New Point(10, Row(0)), MouseButtons.Right)
            screen.cmMenuOnTrackView.Close()

            ' The row's delay set to the middle on the Scene Start tab, the Scene End tab picked, then Cancel.
            BehindTheCheck.Answer = Function(f)
                                        If Not TypeOf f Is frmTool_SceneDelayEditor Then Return False
                                        DragTheDelayToTheMiddle(f)
                                        Dim tabs = Find(Of DControls.LinedTabSelector)(f, "SelectorInOut")
                                        tabs.Refresh()
                                        Click(tabs, New Point(TextRenderer.MeasureText(tabs.Items(0).Text, tabs.Font).Width + 2 * tabs.ItemPadding + 5, 5))
                                        Return False
                                    End Function
            screen.EditSceneFadePathToolStripMenuItem.PerformClick()
            Assert.Equal(0.0F, item.DelayPathPoint_In)
        Finally
            programmer.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub ADelaySetInTheFadePathEditorIsKeptWhenTheGroupingIsSwitchedBeforeOK()
        Dim programmer = BehindTheCheck.Screen(Of frmScreen_Programmer)()
        programmer.Show()
        Try
            Dim item As TSceneItem = SceneTrackOfOneDimmer(programmer)
            Repaint()
            Click(screen.TimeLine1.pTrack, New Point(10, Row(0)), MouseButtons.Right)
            screen.cmMenuOnTrackView.Close()

            ' The row's delay set to the middle, the other grouping picked, then OK.
            Dim delay As Single = -1
            BehindTheCheck.Answer = Function(f)
                                        If Not TypeOf f Is frmTool_SceneDelayEditor Then Return False
                                        Dim fader = DragTheDelayToTheMiddle(f)
                                        delay = fader.Value
                                        Find(Of RadioButton)(f, "RadioButton1").Checked = True
                                        Find(Of Button)(f, "btnOK").PerformClick()
                                        Return True
                                    End Function
            screen.EditSceneFadePathToolStripMenuItem.PerformClick()
            BehindTheCheck.Answer = Nothing
            Assert.True(delay > 0)
            Assert.Equal(delay, item.DelayPathPoint_In)
        Finally
            programmer.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub ScenesExtractedToTheirOwnTrackAreKeptThroughSaveAndOpenAndRecalledByTheTestForm()
        Dim programmer = BehindTheCheck.Screen(Of frmScreen_Programmer)()
        programmer.Show()
        Try
            ' Two blocks of a fixture track, the dimmer at half, extracted into scenes of the choreographer.
            SelectOnly(ShowControlTests.Fixture(101, 1))
            TypeIn("Front")
            screen.NewFixtureTrackFromSelectedFixturesToolStripMenuItem.PerformClick()
            For Each at In {2, 8}
                ShowControlTests.PickFirstColumn(programmer)
                ShowControlTests.FaderUp(programmer)
                DrawBlock(at, at + 4)
            Next
            ExtractFirstParameter()
            programmer.tsbRelease.PerformClick()
            SaveAndOpenAgain(file)
            Assert.Equal(0, CInt(DMX_Buffer.GetDMXOutput_ByChannel_Buffer4(0)))

            ' Ctrl+Shift+Alt+F12 shows the Debug menu; its test form starts the first scene: the dimmer at half again.
            Dim keys As New KeyEventArgs(Windows.Forms.Keys.F12 Or Windows.Forms.Keys.Shift Or Windows.Forms.Keys.Control Or Windows.Forms.Keys.Alt)
            BehindTheCheck.Invoke(main, "frmMain_KeyUp", main, keys)
            Click(main.DebugToolStripMenuItem, main.TestFormAnzeigenToolStripMenuItem)
            BehindTheCheck.Invoke(main, "frmMain_KeyUp", main, keys)
            Dim tools = Application.OpenForms.OfType(Of frmTestTools)().Single()
            tools.Button1.PerformClick()
            BehindTheCheck.Invoke(tools, "Timer1_Tick", Nothing, EventArgs.Empty)
            tools.Close()
            Assert.InRange(CInt(DMX_Buffer.GetDMXOutput_ByChannel_Buffer4(0)), 125, 130)

            ' The extracted track's blocks find their scenes again: Compute State under the first sends it.
            DMX_Buffer.Write_DMXFromFixBuilder(0, 0, 0)
            Dim shown As frmScreen_SequencerTimeLine = ShowSequencer()
            shown.TimeLine1.Sequence.SetSongPosition(4)
            shown.btnComputeState.PerformClick()
            Assert.InRange(CInt(DMX_Buffer.GetDMXOutput_ByChannel_Buffer4(0)), 125, 130)
        Finally
            programmer.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub JumpToTheLeftLocatorPutsTheSongPositionThere()
        SetLocators(4, 12)
        screen.btnJumpLeft.PerformClick()
        Assert.Equal(seq.LeftLocator, seq.GetSongPosition())
    End Sub

    <Fact>
    Public Sub ExtractParameterMovesTheBlocksParameterToItsOwnTrack()
        Dim programmer = BehindTheCheck.Screen(Of frmScreen_Programmer)()
        programmer.Show()
        Try
            ' A fixture track with a block of the fixture's dimmer (a colour parameter) at half.
            SelectOnly(ShowControlTests.Fixture(101, 1))
            TypeIn("Front")
            screen.NewFixtureTrackFromSelectedFixturesToolStripMenuItem.PerformClick()
            ShowControlTests.PickFirstColumn(programmer)
            ShowControlTests.FaderUp(programmer)
            Dim track As TBaseTrack = seq.TracksInHirachy.Single()
            DrawBlock(2, 6)

            ExtractFirstParameter()
            Dim child = Assert.IsType(Of TTrack_Parameter)(Assert.Single(track.ChildTracks()))
            Dim block = Assert.IsType(Of TBlock_WithScene)(Assert.Single(child.Blocks))
            Assert.Single(block.Scene.Items)
            Assert.Empty(track.Blocks)
        Finally
            programmer.Hide()
        End Try
    End Sub

    ' The first track's menu opened, then Extract Parameter on its first parameter.
    Private Sub ExtractFirstParameter()
        Repaint()
        Click(screen.TimeLine1.pTrack, New Point(10, Row(0)), MouseButtons.Right)
        screen.cmMenuOnTrackView.Close()
        BehindTheCheck.Answer = Function(f)
                                    If Not TypeOf f Is frmExtractParameterOrFunctions Then Return False
                                    Find(Of CheckedListBox)(f, "clbParameter").SetItemChecked(0, True)
                                    Find(Of Button)(f, "btnOK").PerformClick()
                                    Return True
                                End Function
        screen.ExtractParameterToolStripMenuItem1.PerformClick()
    End Sub

    ' A fixture track with a block of the fixture's dimmer at half, drawn from 2 to 6 s; the
    ' programmer is released after.
    Private Sub AddFixtureTrackWithDimmerBlock()
        Dim programmer = BehindTheCheck.Screen(Of frmScreen_Programmer)()
        programmer.Show()
        Try
            SelectOnly(ShowControlTests.Fixture(101, 1))
            TypeIn("Front")
            screen.NewFixtureTrackFromSelectedFixturesToolStripMenuItem.PerformClick()
            ShowControlTests.PickFirstColumn(programmer)
            ShowControlTests.FaderUp(programmer)
            DrawBlock(2, 6)
            programmer.tsbRelease.PerformClick()
        Finally
            programmer.Hide()
        End Try
    End Sub

    ' A click on the ruler at the time, then Compute State; the fixture's dimmer as sent.
    Private Function ComputeStateAt(ByVal seconds As Double) As Integer
        BehindTheCheck.Invoke(screen.TimeLine1, "pRuler_MouseDown", screen.TimeLine1.pRuler, New MouseEventArgs(MouseButtons.Left, 1, X(seconds), 5, 0))
        screen.btnComputeState.PerformClick()
        Return DMX_Buffer.GetDMXOutput_ByChannel_Buffer4(0)
    End Function

    <Fact>
    Public Sub ComputeStateSendsTheFixtureTracksBlockUnderTheSongPosition()
        AddFixtureTrackWithDimmerBlock()
        Assert.Equal(0, CInt(DMX_Buffer.GetDMXOutput_ByChannel_Buffer4(0)))
        Assert.InRange(ComputeStateAt(4), 125, 130)
    End Sub

    <Fact>
    Public Sub ADeletedFixturesBlocksSendNothing()
        AddFixtureTrackWithDimmerBlock()
        BehindTheCheck.Answer = Function(f) PressText(f, "Yes")
        Click(main.EditToolStripMenuItem, main.DeleteToolStripMenuItem)
        Assert.Equal(0, ComputeStateAt(4))
        Assert.Empty(DirectCast(seq.TracksInHirachy(0), TTrack_FixtureGroup).FixtureGroup.Items)
    End Sub

    <Fact>
    Public Sub AFixtureTracksBlockKeepsItsFixturesAndSceneThroughSaveAndOpen()
        AddFixtureTrackWithDimmerBlock()
        SaveAndOpenAgain(file)
        Dim shown As frmScreen_SequencerTimeLine = ShowSequencer()
        Dim track = Assert.IsType(Of TTrack_FixtureGroup)(Assert.Single(shown.TimeLine1.Sequence.TracksInHirachy))
        Assert.Equal("Spot 101", Assert.Single(track.FixtureGroup.Items).Fixture.Name)
        shown.TimeLine1.Sequence.SetSongPosition(4)
        shown.btnComputeState.PerformClick()
        Assert.InRange(CInt(DMX_Buffer.GetDMXOutput_ByChannel_Buffer4(0)), 125, 130)
    End Sub

    <Fact>
    Public Sub ADuplicatedBlockKeepsItsSceneThroughSaveAndOpen()
        AddFixtureTrackWithDimmerBlock()
        screen.DuplicateSelectedToolStripMenuItem2.PerformClick()
        SaveAndOpenAgain(file)
        ' The copy runs from 6 to 10 s.
        Dim shown As frmScreen_SequencerTimeLine = ShowSequencer()
        shown.TimeLine1.Sequence.SetSongPosition(8)
        shown.btnComputeState.PerformClick()
        Assert.InRange(CInt(DMX_Buffer.GetDMXOutput_ByChannel_Buffer4(0)), 125, 130)
    End Sub

    <Fact>
    Public Sub ATrackDraggedByItsGripOntoTheUpperHalfOfAnotherGoesAboveIt()
        Dim scene As TTrack_Scenes = AddSceneTrack()
        screen.AudioTrackToolStripMenuItem.PerformClick()
        Dim audio As TBaseTrack = seq.TracksInHirachy(1)
        Repaint()
        ' A press on the audio track's grip starts the drag (StartTrackDrag), which Mono can't run
        ' without a hand on the mouse; the drag is let go on the upper half of the first row.
        Dim timeline = screen.TimeLine1
        GetType(TimeLineControl).GetField("Track_DragSource", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(timeline, audio)
        Dim p = timeline.pTrack.PointToScreen(New Point(20, Row(0) - 10))
        Dim over As New DragEventArgs(New DataObject(audio), 0, p.X, p.Y, DragDropEffects.Move Or DragDropEffects.Scroll, DragDropEffects.None)
        BehindTheCheck.Invoke(timeline, "pTrack_DragOver", timeline.pTrack, over)
        BehindTheCheck.Invoke(timeline, "pTrack_DragDrop", timeline.pTrack, New DragEventArgs(over.Data, 0, p.X, p.Y, over.AllowedEffect, over.Effect))
        Assert.Equal({audio, scene}, seq.TracksInHirachy)
        Assert.Empty(scene.ChildTracks())
    End Sub

    ' Ctrl and the wheel scroll the 20 s wide view: each notch towards the user moves it a
    ' fortieth of its width to the right, and scrolling on stops short of the sequence's end.
    <Fact>
    Public Sub CtrlAndTheWheelScrollTheViewByAFortiethOfItsWidthUpToTheSequenceEnd()
        Repaint()
        Dim width As Double = screen.TimeLine1.TimeWidth
        HoldCtrl(True)
        WheelTowardsTheUser()
        Assert.Equal(width / 40, screen.TimeLine1.TimeLeft, 3)
        For notch As Integer = 1 To 100
            WheelTowardsTheUser()
        Next
        HoldCtrl(False)
        Assert.InRange(screen.TimeLine1.TimeLeft, seq.SequenceLenght - 2 * width, seq.SequenceLenght - width)
    End Sub

    ' One notch of the wheel over the block view, and the view drawn again before the next.
    Private Sub WheelTowardsTheUser()
        BehindTheCheck.Invoke(screen.TimeLine1, "pBlock_MouseWheel", Blocks, New MouseEventArgs(MouseButtons.None, 0, X(5), Row(0), -120))
        Repaint()
    End Sub

    ' With the first track anchored on top and the rows zoomed to twice their height, a block on
    ' the second track is drawn in the second track's row.
    <Fact>
    Public Sub WithATrackAnchoredOnTopAndTheRowsZoomedABlockIsDrawnInItsTracksRow()
        AddSceneTrack()
        AddSceneTrack()
        Dim block As TBaseBlock = DrawBlock(2, 6, 1)
        ' A click on the first track in the track view selects it.
        BehindTheCheck.Invoke(screen.TimeLine1, "pTrack_MouseDown", screen.TimeLine1.pTrack, New MouseEventArgs(MouseButtons.Left, 1, 20, Row(0), 0))
        screen.AnchorSelectedTracksOnTopToolStripMenuItem.PerformClick()
        ' The track zoom slider is moved to 2.
        screen.TimeLine1.ZoomFader_Scroll(screen.TimeLine1.SizeSlider2, 2.0F)
        Repaint()
        Dim trackRow As Rectangle = seq.TracksInHirachy(1).DrawingRectangle
        Assert.Equal(80, trackRow.Top)
        Assert.InRange(block.DrawingRectangle.Top, trackRow.Top, trackRow.Bottom)
        Assert.InRange(block.DrawingRectangle.Bottom, trackRow.Top, trackRow.Bottom)
    End Sub

End Class
