Imports V3D
Imports Rentelin.Shared.UndoRedo
Imports WeifenLuo.WinFormsUI.Docking
Imports TLView = Depence_2.TimeLineControl.TimeLineViewTypes

Partial Public Class frmScreen_SequencerTimeLine
  Inherits DockContent

#Region "Class variables"
  ' The form's state is declared once, in frmScreen_SequencerTimeLine.vb (components, mSequence, mValue1 ...).
  ''' <summary>
  ''' Tools asked in this order, while no button is held, whether the pointer is over their grip
  ''' (selected block with Ctrl, audio cut, fade or delay handle, block edge). The first that
  ''' answers becomes mHoverTool and takes the next press.
  ''' </summary>
  Private mHoverTools As TSequencerEditorBaseTool()
  ''' <summary>
  ''' Cleared when a sequence is shown, at every block-view mouse up, and when Ctrl is let go while
  ''' it holds the clone tool. A middle or right press ignores it, because ChooseEditorTool tests
  ''' those buttons first.
  ''' </summary>
  Private mHoverTool As TSequencerEditorBaseTool
  ''' <summary>The block a drag from outside would drop, shown as a ghost while over a track that takes it.</summary>
  Private mDropBlock As TBaseBlock
  ''' <summary>
  ''' Path.GetExtension gives the extension with its dot and IsFileOfType lowers it, so entries must
  ''' be lowercase and dotted: "Song.MP3" matches ".mp3". A file in neither list makes no track or
  ''' block.
  ''' </summary>
  Private Shared ReadOnly AudioExtensions As String() = {".wav", ".mp3", ".aif", ".aiff", ".ogg", ".flac", ".wma"}
  ''' <summary>
  ''' Only tested after the audio list, so an extension in both lists would be taken as audio.
  ''' </summary>
  Private Shared ReadOnly VideoExtensions As String() = {".mp4", ".mov", ".avi", ".wmv", ".mkv", ".mpg", ".mpeg"}
#End Region

#Region "Constructor"
  ''' <summary>
  ''' Reads Core.Session.Project and the engine toolset without checks, so a session with a project
  ''' must exist before this window is built.
  ''' </summary>
  Sub New()
    ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
    InitializeComponent()

    ' Runs after InitializeComponent, so the controls whose texts are translated already exist.
    Translator.TranslateForm(Me)

    ' CType throws InvalidCastException if the session project is not a TBaseProject.
    mChaseManager = CType(Core.Session.Project, TBaseProject).ChaseManager
    ' Used by the scene-from-programmer and edit-scene items of the track menu.
    mProgrammerTools = Core.Session.Project.ProgrammerTools
    mFadeMath = CType(Core.Session.Project, TBaseProject).FadeMath
    ' The order is the priority: the first tool that sets Handled stops the scan. The clone grip
    ' on a Ctrl-selected block therefore beats the fade, delay and edge grips beneath it. These
    ' five instances are reused for every hover, unlike the tools ChooseEditorTool creates for
    ' each press.
    mHoverTools = {New TSequencerTool_CloneBlocks(TimeLine1), New TSequencerTool_ChangeAudioLength(TimeLine1), New TSequencerTool_ChangeFadePoints(TimeLine1),
                   New TSequencerTool_ChangeDelayPoints(TimeLine1), New TSequencerTool_ChangeBlockLenght(TimeLine1)}

    ' The project tools are read above before any handler is added, so a handler that fires early
    ' finds them set.
    AddHandler TEvent.RefreshSequencerForm, AddressOf OnRefreshSequencerForm
    ' Every handler added here has a matching RemoveHandler with the same AddressOf in
    ' FormClosing; adding one here means adding its removal there too.
    AddHandler TEvent.AfterSelectionChange, AddressOf AfterSelectionChange
    ' This event lives on the engine's animation path tool rather than on TEvent. Its removal is
    ' guarded against a missing session or engine.
    AddHandler Core.Session.V3DEngine.Toolset.AnimationPathTool.OnSplineChanged, AddressOf OnSplineChanged
    AddHandler TEvent.LoadSequenceInSequencerForm, AddressOf LoadSequenceInSequencerForm
    AddHandler UndoManager.AfterDoUndoRedo, AddressOf Undo_AfterDoUndoRedo
    AddHandler TEvent.Sequence_StopOnEnd, AddressOf OnSequence_StopOnEnd
    AddHandler TEvent.ObjectSettingsPropertyChanged, AddressOf EObjectSettingsPropertyChanged
    ' May be raised off the UI thread; Sequence_StateChanged marshals itself with BeginInvoke.
    AddHandler TEvent.Sequence_StateChanged, AddressOf Sequence_StateChanged
    ' frmScreen_ControlPanel raises these four transport events, so its buttons drive this window.
    ' This window's own buttons call the same handlers directly.
    AddHandler TEvent.Sequence_Editor_Press_Play, AddressOf Sequence_Editor_Press_Play
    AddHandler TEvent.Sequence_Editor_Press_Stop, AddressOf Sequence_Editor_Press_Stop
    AddHandler TEvent.Sequence_Editor_Press_JumpFirst, AddressOf Sequence_Editor_Press_JumpFirst
    AddHandler TEvent.Sequence_Editor_ComputeState, AddressOf Sequence_Editor_ComputeState
    ' mSequence is still Nothing here, so this handler must accept Nothing.
    Sequence_StateChanged(mSequence)

    ' BG1 holds one tab per opened sequence; LoadSequenceInSequencerForm adds them.
    BG1.AllowDrawControlBoxes = True
  End Sub

#End Region

  ''' <summary>
  ''' The attribute makes the debugger step over this method.
  ''' </summary>
  <System.Diagnostics.DebuggerNonUserCode()>
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    ' Finally makes sure the base class is disposed even if disposing the container throws.
    Try
      ' disposing is False on a finalizer call, so managed components are only released on an
      ' explicit Dispose. components is Nothing when the form has no such components.
      If disposing AndAlso components IsNot Nothing Then
        components.Dispose()
      End If
    Finally
      MyBase.Dispose(disposing)
    End Try
  End Sub

#Region "Sequence in the window"
  ''' <summary>
  ''' Makes seq the sequence the window edits and shows its view values, locators, loop mode and
  ''' sync flag. Nothing clears the view.
  ''' </summary>
  Private Sub ShowSequence(seq As TSequence)
    ' Both tools are dropped because they belong to a gesture on the previous sequence's view.
    mSequence = seq
    mEditorTool = Nothing
    mHoverTool = Nothing
    TimeLine1.Init(seq)
    ' With Nothing, the locators, loop menu and sync box keep their last values; only the timeline
    ' is cleared.
    If seq IsNot Nothing Then
      TimeLine1.LeftLocator = seq.LeftLocator
      TimeLine1.RightLocator = seq.RightLocator
      ' LoopState is passed as its integer, which ShowLoopMode reads as an index: 0 none, 1
      ' region, 2 sequence.
      ShowLoopMode(CInt(seq.LoopState))
      chkSyncEnabled.Checked = seq.SyncEnabled
    End If
    ' Sets the transport buttons and the refresh timer for the new sequence. For Nothing, playing
    ' is False, so Stop is checked and the timer is off.
    Sequence_StateChanged(seq)
    TimeLine1.UpdateTimeLine(TLView.All)
  End Sub

  ''' <summary>Checks the loop item of mode (0 no loop, 1 region, 2 sequence) and shows its text on btnLoop.</summary>
  Private Sub ShowLoopMode(mode As Integer)
    ' The array order fixes the mode numbers. A mode outside 0 to 2 clears every check and leaves
    ' btnLoop's text unchanged.
    Dim items As ToolStripMenuItem() = {chkLoopNone, chkLoopRegion, chkLoopSequence}
    For i As Integer = 0 To items.Length - 1
      items(i).Checked = (i = mode)
      If i = mode Then btnLoop.Text = items(i).Text
    Next
  End Sub

  Private Sub SetLoopMode(mode As Integer)
    ShowLoopMode(mode)
    ' Without a sequence only the menu and button change.
    If mSequence IsNot Nothing Then mSequence.LoopState = mode
    TimeLine1.UpdateTimeLine(TLView.RulerView)
  End Sub

  ''' <summary>Brings the view to the song position when it left the visible range, else only repaints.</summary>
  Private Sub FollowSongPosition()
    ' Callers must ensure mSequence is set; both timer ticks check it first. Example: TimeLeft 10
    ' and TimeWidth 20 show 10 to 30. A position of 35 moves TimeLeft to 35, with the song
    ' position at the left edge; 25 only repaints.
    Dim t As Double = mSequence.GetSongPosition
    If t < TimeLine1.TimeLeft OrElse t > TimeLine1.TimeLeft + TimeLine1.TimeWidth Then
      TimeLine1.TimeLeft = t
      ' The scrollbar is moved to the new TimeLeft so it stays in step with the jump.
      TimeLine1.SetHScrollBar(t)
      TimeLine1.UpdateTimeLine(TLView.RulerView Or TLView.BlockView)
    Else
      TimeLine1.RefreshTimeLine(TLView.RulerView Or TLView.BlockView)
    End If
  End Sub

  ''' <summary>Copy when the source allows it, else Move.</summary>
  Private Shared Function DropEffect(e As DragEventArgs) As DragDropEffects
    ' Example: Copy or Move allowed gives Copy; Move only gives Move; Link only gives None, since
    ' Link And Move is zero.
    If (e.AllowedEffect And DragDropEffects.Copy) = DragDropEffects.Copy Then Return DragDropEffects.Copy
    Return e.AllowedEffect And DragDropEffects.Move
  End Function

  ''' <summary>The first file of a file drop or a dragged FileInfo; "" when there is none.</summary>
  Private Shared Function GetDroppedFile(data As IDataObject) As String
    ' Only the first file of a multi-file drop is used; the rest are ignored.
    If data.GetDataPresent(DataFormats.FileDrop) Then
      Dim files As String() = TryCast(data.GetData(DataFormats.FileDrop), String())
      If files IsNot Nothing AndAlso files.Length > 0 Then Return files(0)
    End If
    ' Tested after the file drop, so a drag that carries both uses the file drop.
    If data.GetDataPresent(GetType(IO.FileInfo)) Then Return CType(data.GetData(GetType(IO.FileInfo)), IO.FileInfo).FullName
    Return ""
  End Function

  Private Shared Function IsFileOfType(file As String, extensions As String()) As Boolean
    ' Lowering the extension makes the test case-insensitive. The "" from GetDroppedFile has an
    ' empty extension and matches neither list.
    Return extensions.Contains(IO.Path.GetExtension(file).ToLowerInvariant())
  End Function
#End Region

#Region "Engine events"
  Private Sub OnRefreshSequencerForm(sender As Object)
    ' Each engine event redraws only the part it affects: the whole view here, the track view on a
    ' selection change, the block view on a spline change.
    TimeLine1.UpdateTimeLine(TLView.All)
  End Sub

  Private Sub AfterSelectionChange(sender As Object)
    TimeLine1.UpdateTimeLine(TLView.TrackView)
  End Sub

  Private Sub OnSplineChanged(sender As Object)
    TimeLine1.UpdateTimeLine(TLView.BlockView)
  End Sub

  ''' <summary>Opens the sequence in its own tab of BG1, adding the tab the first time.</summary>
  Private Sub LoadSequenceInSequencerForm(sender As Object)
    ' The sender is the sequence itself; any other sender is ignored.
    Dim seq As TSequence = TryCast(sender, TSequence)
    If seq Is Nothing Then Return
    ' Tabs are matched by reference to the Tag, so reopening a sequence selects its tab. Two
    ' sequences with the same name still get separate tabs.
    Dim index As Integer = BG1.Items.FindIndex(Function(item) item.Tag Is seq)
    If index < 0 Then
      BG1.Items.Add(New DControls.ButtonGroupItem(seq.Name) With {.Tag = seq})
      index = BG1.Items.Count - 1
    End If
    BG1.SelectedIndex = index
    BG1.Invalidate()
    ' Called directly, so the sequence is shown even when the index did not change.
    ShowSequence(seq)
  End Sub

  Private Sub Undo_AfterDoUndoRedo(UndoRedoStack As Integer)
    ' Any track or block may have changed through undo or redo, so the whole view is rebuilt.
    TimeLine1.UpdateTimeLine(TLView.All)
  End Sub

  Private Sub OnSequence_StopOnEnd(sender As Object)
    ' Forwarded so the buttons show the stopped state and the refresh timer stops.
    ' Sequence_StateChanged reads mSequence, not this sender.
    Sequence_StateChanged(sender)
  End Sub

  ''' <summary>A name or setting changed in the settings window: the tabs and the view show it.</summary>
  Private Sub EObjectSettingsPropertyChanged(sender As Object, e As EventArgs)
    For Each item As DControls.ButtonGroupItem In BG1.Items
      ' Tabs whose Tag is not a sequence keep their text.
      If TypeOf item.Tag Is TSequence Then item.Text = CType(item.Tag, TSequence).Name
    Next
    BG1.Invalidate()
    TimeLine1.UpdateTimeLine(TLView.All)
  End Sub

  ''' <summary>
  ''' Shows the play state of mSequence on the transport buttons; the view follows the song
  ''' position while it plays. Accepts Nothing and calls from other threads.
  ''' </summary>
  Private Sub Sequence_StateChanged(sender As Object)
    If InvokeRequired Then
      ' BeginInvoke posts the call to the UI thread and returns at once; the method then runs
      ' again there with the same sender.
      BeginInvoke(New Action(Of Object)(AddressOf Sequence_StateChanged), sender)
      Return
    End If
    ' Any state other than stopped counts as playing.
    Dim playing As Boolean = mSequence IsNot Nothing AndAlso mSequence.GetState <> TSequence.SequencePlayStates.stopped
    btnPlay.Checked = playing
    btnStop.Checked = Not playing
    ' While playing, tiRefreshView keeps the view on the song position; it stops with playback.
    tiRefreshView.Enabled = playing
    TimeLine1.RefreshTimeLine(TLView.RulerView Or TLView.BlockView)
  End Sub

  Private Sub Sequence_Editor_Press_Play(sender As Object)
    If mSequence Is Nothing Then Return
    mSequence.Play()
    ' The buttons are updated at once instead of waiting for the engine's state event.
    Sequence_StateChanged(mSequence)
  End Sub

  Private Sub Sequence_Editor_Press_Stop(sender As Object)
    If mSequence Is Nothing Then Return
    mSequence.Stop()
    Sequence_StateChanged(mSequence)
  End Sub

  Private Sub Sequence_Editor_Press_JumpFirst(sender As Object)
    If mSequence Is Nothing Then Return
    ' Jumping moves TimeLeft, so the scrollbar is set to match.
    TimeLine1.JumpToStart()
    TimeLine1.SetHScrollBar(TimeLine1.TimeLeft)
  End Sub

  ''' <summary>Computes the DMX output state at the current song position.</summary>
  Private Sub Sequence_Editor_ComputeState(sender As Object)
    If mSequence Is Nothing Then Return
    mSequence.ComputeState()
    TimeLine1.RefreshTimeLine(TLView.All)
  End Sub
#End Region

#Region "Transport"
  Private Sub btnPlay_Click(sender As Object, e As EventArgs) Handles btnPlay.Click
    ' The buttons go through the same handlers as the control panel's events, with this form as
    ' sender.
    Sequence_Editor_Press_Play(Me)
  End Sub

  Private Sub btnStop_Click(sender As Object, e As EventArgs) Handles btnStop.Click
    Sequence_Editor_Press_Stop(Me)
  End Sub

  Private Sub btnJumpStart_Click(sender As Object, e As EventArgs) Handles btnJumpStart.Click
    Sequence_Editor_Press_JumpFirst(Me)
  End Sub

  Private Sub btnJumpLeft_Click(sender As Object, e As EventArgs) Handles btnJumpLeft.Click
    ' The locator jumps have no engine event and are handled only here.
    If mSequence Is Nothing Then Return
    TimeLine1.JumpToLeftLocator()
    TimeLine1.SetHScrollBar(TimeLine1.TimeLeft)
  End Sub

  Private Sub btnJumpLast_Click(sender As Object, e As EventArgs) Handles btnJumpLast.Click
    If mSequence Is Nothing Then Return
    TimeLine1.JumpToEnd()
    TimeLine1.SetHScrollBar(TimeLine1.TimeLeft)
  End Sub

  ' While a spool button is held, tiSpool moves the song position; mValue1 holds the direction.
  Private Sub btnSpoolLeft_MouseDown(sender As Object, e As MouseEventArgs) Handles btnSpoolLeft.MouseDown
    ' mValue1 is the sign of each spool step: -1 back, 1 forward.
    mValue1 = -1
    tiSpool.Enabled = True
  End Sub

  Private Sub btnSpoolLeft_MouseUp(sender As Object, e As MouseEventArgs) Handles btnSpoolLeft.MouseUp
    tiSpool.Enabled = False
  End Sub

  Private Sub btnSpoolLeft_MouseLeave(sender As Object, e As EventArgs) Handles btnSpoolLeft.MouseLeave
    ' Leaving the button also stops spooling, so it lasts only while the pointer stays on the
    ' pressed button.
    tiSpool.Enabled = False
  End Sub

  Private Sub btnSpoolForward_MouseDown(sender As Object, e As MouseEventArgs) Handles btnSpoolForward.MouseDown
    mValue1 = 1
    tiSpool.Enabled = True
  End Sub

  Private Sub btnSpoolForward_MouseUp(sender As Object, e As MouseEventArgs) Handles btnSpoolForward.MouseUp
    tiSpool.Enabled = False
  End Sub

  Private Sub btnSpoolForward_MouseLeave(sender As Object, e As EventArgs) Handles btnSpoolForward.MouseLeave
    tiSpool.Enabled = False
  End Sub

  ''' <summary>Each tick moves the song position by 1/100 of the visible width, within the sequence.</summary>
  Private Sub tiSpool_Tick(sender As Object, e As EventArgs) Handles tiSpool.Tick
    If mSequence Is Nothing Then
      ' The timer stops itself when no sequence is open.
      tiSpool.Enabled = False
      Return
    End If
    ' Example: with a visible width of 20 s, each tick moves 0.2 s. Going back from 0.1 gives
    ' -0.1, clamped to 0; going past SequenceLenght is clamped to it.
    Dim t As Double = mSequence.GetSongPosition + mValue1 * TimeLine1.TimeWidth / 100
    mSequence.SetSongPosition(Math.Max(0, Math.Min(t, mSequence.SequenceLenght)))
    FollowSongPosition()
  End Sub

  Private Sub tiRefreshView_Tick(sender As Object, e As EventArgs) Handles tiRefreshView.Tick
    If mSequence Is Nothing Then
      tiRefreshView.Enabled = False
      Return
    End If
    FollowSongPosition()
  End Sub
#End Region

#Region "Toolbar"
  Private Sub btnComputeState_Click(sender As Object, e As EventArgs) Handles btnComputeState.Click
    Sequence_Editor_ComputeState(Me)
  End Sub

  Private Sub chkLoopNone_Click(sender As Object, e As EventArgs) Handles chkLoopNone.Click
    ' The numbers passed here match ShowLoopMode's indexes: none 0, region 1, sequence 2.
    SetLoopMode(0)
  End Sub

  Private Sub chkLoopRegion_Click(sender As Object, e As EventArgs) Handles chkLoopRegion.Click
    SetLoopMode(1)
  End Sub

  Private Sub chkLoopSequence_Click(sender As Object, e As EventArgs) Handles chkLoopSequence.Click
    SetLoopMode(2)
  End Sub

  Private Sub chkSyncEnabled_Click(sender As Object, e As EventArgs) Handles chkSyncEnabled.Click
    ' The box is flipped here and then copied into the sequence; without a sequence only the box
    ' changes.
    chkSyncEnabled.Checked = Not chkSyncEnabled.Checked
    If mSequence IsNot Nothing Then mSequence.SyncEnabled = chkSyncEnabled.Checked
  End Sub

  Private Sub btnSnapping_Click(sender As Object, e As EventArgs) Handles btnSnapping.Click
    btnSnapping.Checked = Not btnSnapping.Checked
    ' Snapping is set on the timeline control only and is not written to mSequence.
    TimeLine1.SnappingEnabled = btnSnapping.Checked
  End Sub

  Private Sub btnSequenceSettings_Click(sender As Object, e As EventArgs) Handles btnSequenceSettings.Click
    If mSequence Is Nothing Then Return
    ' The settings window shows the sequence, where its properties are edited.
    TEvent.Raise_DisplayExternalObjectInSettings(Me, New Object() {mSequence}, True)
  End Sub

  ''' <summary>Asks for the target file of an H264 video, shows the encoding summary, then hands the sequence to the engine's renderer.</summary>
  Private Sub btnRenderVideo_Click(sender As Object, e As EventArgs) Handles btnRenderVideo.Click
    If mSequence Is Nothing Then Return
    ' H264Settings gives the dialog's filter and extension and the summary text.
    Dim settings As New H264Settings
    ' The file name offered is the sequence name with the video extension.
    Using dlg As New SaveFileDialog With {.Filter = settings.GetFileFilter, .DefaultExt = settings.GetFileExt, .FileName = mSequence.Name & settings.GetFileExt}
      If dlg.ShowDialog(Me) <> DialogResult.OK Then Return
      ' The summary is built from the sequence length; Cancel ends here without rendering.
      If ShowMsgBox(settings.GetSummery(mSequence.SequenceLenght), MsgBoxStyle.OkCancel Or MsgBoxStyle.Information, btnRenderVideo.Text) <> DialogResult.OK Then Return
      Try
        ' Only NotSupportedException is caught and shown; any other exception from the renderer
        ' propagates.
        Core.Session.V3DEngine.RenderSequenceToVideo(mSequence, dlg.FileName, settings)
      Catch ex As NotSupportedException
        ShowMsgBox(ex.Message, MsgBoxStyle.Exclamation, btnRenderVideo.Text)
      End Try
    End Using
  End Sub
#End Region

#Region "Ruler and locators"
  Private Sub SetSongPositionAt(x As Integer)
    ' The pixel is turned into a time within the view and shifted by TimeLeft. Example: TimeLeft
    ' 30 and a pixel worth 2.5 s give 32.5. Times before 0 are clamped. Callers check mSequence.
    mSequence.SetSongPosition(Math.Max(0, TimeLine1.PixelToTime(x) + TimeLine1.TimeLeft))
    TimeLine1.RefreshTimeLine(TLView.RulerView Or TLView.BlockView)
  End Sub

  ''' <summary>Left button sets the song position; right button keeps the time for the locator menu.</summary>
  Private Sub TimeLine1_OnRuler_MouseDown(sender As Object, e As MouseEventArgs) Handles TimeLine1.OnRuler_MouseDown
    If mSequence Is Nothing Then Return
    If e.Button = MouseButtons.Left Then SetSongPositionAt(e.X)
    ' A right press only keeps the time; the locator menu opens on MouseUp and its items use
    ' mTimeValue.
    If e.Button = MouseButtons.Right Then mTimeValue = Math.Max(0, TimeLine1.PixelToTime(e.X) + TimeLine1.TimeLeft)
  End Sub

  Private Sub TimeLine1_OnRuler_MouseMove(sender As Object, e As MouseEventArgs) Handles TimeLine1.OnRuler_MouseMove
    ' Holding the left button while moving scrubs the song position.
    If mSequence IsNot Nothing AndAlso e.Button = MouseButtons.Left Then SetSongPositionAt(e.X)
  End Sub

  Private Sub TimeLine1_OnRuler_MouseUp(sender As Object, e As MouseEventArgs) Handles TimeLine1.OnRuler_MouseUp
    If mSequence IsNot Nothing AndAlso e.Button = MouseButtons.Right Then cmLocators.Show(CType(sender, Control), e.Location)
  End Sub

  Private Sub cmLocators_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cmLocators.Opening
    ' Matches the check in the handler: a zero or reversed locator range has no tempo.
    ComputeBpMBetweenLocatorsToolStripMenuItem.Enabled = TimeLine1.RightLocator > TimeLine1.LeftLocator
  End Sub

  Private Sub SetLeftLocatorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SetLeftLocatorToolStripMenuItem.Click
    ' The locator is set both in the view and in the sequence, where ShowSequence reads it back.
    TimeLine1.LeftLocator = mTimeValue
    If mSequence IsNot Nothing Then mSequence.LeftLocator = mTimeValue
    TimeLine1.UpdateTimeLine(TLView.RulerView)
  End Sub

  Private Sub SetRightLocatorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SetRightLocatorToolStripMenuItem.Click
    TimeLine1.RightLocator = mTimeValue
    If mSequence IsNot Nothing Then mSequence.RightLocator = mTimeValue
    TimeLine1.UpdateTimeLine(TLView.RulerView)
  End Sub

  ''' <summary>The beat line gets the tempo at which the given number of beats fills the locator range, starting at the left locator.</summary>
  Private Sub ComputeBpMBetweenLocatorsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ComputeBpMBetweenLocatorsToolStripMenuItem.Click
    ' Example: locators at 2 s and 6 s give a range of 4 s. Eight beats give 8 * 60 / 4 = 120 BpM,
    ' with the beat line starting at 2 s.
    Dim range As Double = TimeLine1.RightLocator - TimeLine1.LeftLocator
    ' The number of beats first offered in the input box.
    Dim beats As Integer = 4
    If mSequence Is Nothing OrElse range <= 0 Then Return
    ' Nothing changes if the input is refused or the count is zero or less.
    If Not InputInteger(MSG_NUMBER_OF_BEATS, beats) OrElse beats <= 0 Then Return
    ' Both properties are recorded by name before they change, so one undo restores tempo and
    ' offset together; the strings must match the property names.
    UndoManager.BeforePropertyChangeList("Compute BpM", {mSequence}, {"BeatLine_BeatsPerMinute", "BeatLine_StartTimeOffset"})
    mSequence.BeatLine_BeatsPerMinute = CSng(beats * 60 / range)
    mSequence.BeatLine_StartTimeOffset = TimeLine1.LeftLocator
    TimeLine1.UpdateTimeLine(TLView.BlockView)
  End Sub
#End Region

#Region "Track view"
  ''' <summary>
  ''' The pressed track becomes the current one and is selected (Ctrl keeps the other selected
  ''' tracks, and so does a right click on a selected track). A left click shows it in Settings.
  ''' </summary>
  Private Sub TimeLine1_OnTrackView_MouseDown(sender As Object, e As MouseEventArgs) Handles TimeLine1.OnTrackView_MouseDown
    ' A press on no track leaves mCurrentTrack Nothing, which disables the track-dependent items
    ' of the track menu.
    mCurrentTrack = TimeLine1.GetTrackAtPoint(e.Location)
    If mCurrentTrack Is Nothing Then Return
    ' A plain left click deselects the other tracks and Ctrl keeps them. A right click on a
    ' selected track keeps the selection so the menu acts on all of it; a right click on an
    ' unselected track makes it the only selected one.
    If Not (My.Computer.Keyboard.CtrlKeyDown OrElse (e.Button = MouseButtons.Right AndAlso mCurrentTrack.Selected)) Then TimeLine1.DeSelectAllTracks()
    mCurrentTrack.Selected = True
    If e.Button = MouseButtons.Left Then TEvent.Raise_DisplayExternalObjectInSettings(Me, New Object() {mCurrentTrack}, True)
    TimeLine1.UpdateTimeLine(TLView.All)
  End Sub

  Private Sub TimeLine1_OnTrackView_MouseMove(sender As Object, e As MouseEventArgs) Handles TimeLine1.OnTrackView_MouseMove
    mMousePoint = e.Location
  End Sub

  Private Sub TimeLine1_OnTrackView_MouseUp(sender As Object, e As MouseEventArgs) Handles TimeLine1.OnTrackView_MouseUp
    ' By now MouseDown has set mCurrentTrack, which the menu's Opening handler reads.
    If e.Button = MouseButtons.Right Then cmMenuOnTrackView.Show(CType(sender, Control), e.Location)
  End Sub

  ''' <summary>
  ''' The track a drop would create: a fixture group track for a group or for fixtures, a scene
  ''' track for a scene, an audio or video track for a media file. Nothing for other data.
  ''' </summary>
  Private Shared Function CreateTrackForDrop(data As IDataObject) As TBaseTrack
    ' Formats are tried in order and the first match wins: group, fixtures, scene, then a file.
    If data.GetDataPresent(GetType(TSelectionGroup)) Then
      Dim group As TSelectionGroup = CType(data.GetData(GetType(TSelectionGroup)), TSelectionGroup)
      Return New TTrack_FixtureGroup With {.FixtureGroup = group, .Name = group.Name}
    End If
    If data.GetDataPresent(GetType(Objects.TNullObject())) Then
      ' Non-fixture objects are filtered out. If none remain, the drop falls through to the scene
      ' and file checks.
      Dim fixtures As List(Of TFixture) = CType(data.GetData(GetType(Objects.TNullObject())), Objects.TNullObject()).OfType(Of TFixture).ToList
      ' This track has no name, so the drop asks for one.
      If fixtures.Count > 0 Then Return New TTrack_FixtureGroup With {.FixtureGroup = TSelectionGroup.CreateGroupFromFixtures(fixtures)}
    End If
    If data.GetDataPresent(GetType(TScene)) Then
      Dim scene As TScene = CType(data.GetData(GetType(TScene)), TScene)
      Return New TTrack_Scenes With {.Scene = scene, .Name = scene.Name}
    End If
    Dim file As String = GetDroppedFile(data)
    ' With no file, GetDroppedFile gives "", which matches no list, and the result is Nothing.
    If IsFileOfType(file, AudioExtensions) Then Return New TTrack_Audio With {.Name = IO.Path.GetFileNameWithoutExtension(file)}
    If IsFileOfType(file, VideoExtensions) Then Return New TTrack_Video With {.Name = IO.Path.GetFileNameWithoutExtension(file)}
    Return Nothing
  End Function

  Private Sub TimeLine1_OnTrackView_DragEnter(sender As Object, e As DragEventArgs) Handles TimeLine1.OnTrackView_DragEnter
    ' The track built here only tests the data and is discarded; DragOver builds and discards
    ' another on every move.
    e.Effect = If(CreateTrackForDrop(e.Data) IsNot Nothing, DropEffect(e), DragDropEffects.None)
  End Sub

  Private Sub TimeLine1_OnTrackView_DragOver(sender As Object, e As DragEventArgs) Handles TimeLine1.OnTrackView_DragOver
    e.Effect = If(CreateTrackForDrop(e.Data) IsNot Nothing, DropEffect(e), DragDropEffects.None)
  End Sub

  Private Sub TimeLine1_OnTrackView_DragDrop(sender As Object, e As DragEventArgs) Handles TimeLine1.OnTrackView_DragDrop
    Dim track As TBaseTrack = CreateTrackForDrop(e.Data)
    If track Is Nothing Then Return
    ' A track without a name gets one from the user; an empty answer adds nothing.
    If track.Name = "" Then track.Name = ShowInputBox(MSG_INSERT_TEXT)
    If track.Name <> "" Then AddNewTrack(track, track.Name)
  End Sub
#End Region

#Region "Track menu"
  ''' <summary>Adds track as a root track of mSequence in one undo action and shows it.</summary>
  Private Sub AddNewTrack(track As TBaseTrack, name As String)
    ' Without an open sequence nothing is added.
    If mSequence Is Nothing Then Return
    track.MySequence = mSequence
    track.Name = name
    ' BeginAction and EndAction make the add one undo step. NewSceneTrackFromProgrammer calls this
    ' inside its own open action.
    UndoManager.BeginAction("Add Track")
    TimeLine1.AddTrack(track)
    ' The undo entry names mSequence.TracksInHirachy as the list the track joins.
    UndoManager.AddObject(mSequence.TracksInHirachy, track)
    UndoManager.EndAction()
    TimeLine1.UpdateTimeLine(TLView.All)
  End Sub

  ''' <summary>The list that holds track: its parent's children or the sequence's root tracks.</summary>
  Private Function ListOfTrack(track As TBaseTrack) As List(Of TBaseTrack)
    If track.ParentTrack IsNot Nothing Then Return track.ParentTrack.ChildTracks()
    ' Root tracks live in the sequence, so mSequence must be set.
    Return mSequence.TracksInHirachy
  End Function

  Private Sub cmMenuOnTrackView_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cmMenuOnTrackView.Opening
    ' With no sequence the menu does not open and a message says why.
    If mSequence Is Nothing Then
      ShowMessage(MSG_NO_SEQUENCE_LOADED, Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
      e.Cancel = True
      Return
    End If
    ' The grouping, anchor and delete items act on the selected tracks and need at least one.
    Dim hasSelection As Boolean = TimeLine1.GetSelectedTracks().Count > 0
    For Each item As ToolStripItem In {GroupSelectedTracksToolStripMenuItem1, GroupSelectedTracksInMasterTrackToolStripMenuItem1, AnchorSelectedTracksOnTopToolStripMenuItem, RemoveAnchorFromSelectedToolStripMenuItem, DeleteToolStripMenuItem4}
      item.Enabled = hasSelection
    Next
    Dim sceneTrack As TTrack_Scenes = TryCast(mCurrentTrack, TTrack_Scenes)
    ' The scene items need a scene track that holds a scene.
    EditSceneToolStripMenuItem1.Enabled = sceneTrack IsNot Nothing AndAlso sceneTrack.Scene IsNot Nothing
    EditSceneFadePathToolStripMenuItem.Enabled = EditSceneToolStripMenuItem1.Enabled
    EditFixtureGroupToolStripMenuItem.Enabled = TypeOf mCurrentTrack Is TTrack_FixtureGroup
    ' Enabled for exactly the two track kinds from which ExtractParameter gets fixtures.
    ExtractParameterToolStripMenuItem1.Enabled = TypeOf mCurrentTrack Is TTrack_FixtureGroup OrElse EditSceneToolStripMenuItem1.Enabled
    AddKeyframePropertyToolStripMenuItem.Enabled = TypeOf mCurrentTrack Is TTrack_KeyframeObject
    SettingsToolStripMenuItem.Enabled = mCurrentTrack IsNot Nothing
  End Sub

  Private Sub NewFolderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NewFolderToolStripMenuItem.Click
    ' New tracks are named after the menu item's text, which is translated.
    AddNewTrack(New TTrack_Owner, NewFolderToolStripMenuItem.Text)
  End Sub

  Private Sub MasterTrackToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MasterTrackToolStripMenuItem.Click
    AddNewTrack(New TTrack_MasterChase, MasterTrackToolStripMenuItem.Text)
  End Sub

  Private Sub AnySceneTrackToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AnySceneTrackToolStripMenuItem.Click
    AddNewTrack(New TTrack_AnyScene, AnySceneTrackToolStripMenuItem.Text)
  End Sub

  Private Sub AudioTrackToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AudioTrackToolStripMenuItem.Click
    AddNewTrack(New TTrack_Audio, AudioTrackToolStripMenuItem.Text)
  End Sub

  Private Sub VideoTrackToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VideoTrackToolStripMenuItem.Click
    AddNewTrack(New TTrack_Video, VideoTrackToolStripMenuItem.Text)
  End Sub

  ''' <summary>Stores the programmer into a new scene of mSequence and adds a scene track for it.</summary>
  Private Sub NewSceneTrackFromProgrammerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NewSceneTrackFromProgrammerToolStripMenuItem.Click
    If mSequence Is Nothing Then Return
    ' Nothing or an empty scene means the programmer held nothing to store.
    Dim scene As TScene = mProgrammerTools.CreateScene(Globals.GlobalSettings.setting_Programmer.ClearStoreMarkerAfterCreateScene, Nothing, "")
    If scene Is Nothing OrElse scene.Items.Count = 0 Then
      ShowMessage(MSG_NOTHING_TO_STORE, Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
      Return
    End If
    ' The scene's own name is offered; an empty answer drops the scene.
    Dim name As String = ShowInputBox(MSG_INSERT_NEW_SCENE_NAME, "", scene.Name)
    If name = "" Then Return
    scene.Name = name
    ' The scene's entry in the sequence and its new track form one undo step.
    UndoManager.BeginAction("Add Scene Track")
    mSequence.InternalSceneList.Add(scene)
    UndoManager.AddObject(mSequence.InternalSceneList, scene)
    AddNewTrack(New TTrack_Scenes With {.Scene = scene}, name)
    UndoManager.EndAction()
  End Sub

  Private Sub NewFixtureTrackFromSelectedFixturesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NewFixtureTrackFromSelectedFixturesToolStripMenuItem.Click
    ' The fixtures come from the project's current selection, not from the timeline.
    Dim fixtures As List(Of TFixture) = Core.Session.Project.SelectionManager.SelectedFixtures.Values.ToList
    If fixtures.Count = 0 Then
      ShowMessage(MSG_NO_FIXTURES_SELECTED, Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
      Return
    End If
    Dim name As String = ShowInputBox(MSG_INSERT_TEXT)
    If name <> "" Then AddNewTrack(New TTrack_FixtureGroup With {.FixtureGroup = TSelectionGroup.CreateGroupFromFixtures(fixtures)}, name)
  End Sub

  Private Sub SequenceTrackToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SequenceTrackToolStripMenuItem.Click
    AddNewTrack(New TTrack_Sequence, SequenceTrackToolStripMenuItem.Text)
  End Sub

  Private Sub MsgCueTrackToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MsgCueTrackToolStripMenuItem.Click
    AddNewTrack(New TTrack_MsgCue, MsgCueTrackToolStripMenuItem.Text)
  End Sub

  Private Sub ScriptTrackToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ScriptTrackToolStripMenuItem.Click
    AddNewTrack(New TTrack_Script, ScriptTrackToolStripMenuItem.Text)
  End Sub

  Private Sub DMXStreamTrackToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DMXStreamTrackToolStripMenuItem.Click
    AddNewTrack(New TTrack_DMXStream, DMXStreamTrackToolStripMenuItem.Text)
  End Sub

  Private Sub MultimediaStreamTrackToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MultimediaStreamTrackToolStripMenuItem.Click
    AddNewTrack(New TTrack_MultimediaStream, MultimediaStreamTrackToolStripMenuItem.Text)
  End Sub

  Private Sub SpeedMasterTrackToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SpeedMasterTrackToolStripMenuItem.Click
    AddNewTrack(New TTrack_SpeedMaster, SpeedMasterTrackToolStripMenuItem.Text)
  End Sub

  Private Sub IntensityMasterTrackToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IntensityMasterTrackToolStripMenuItem.Click
    AddNewTrack(New TTrack_IntensityMaster, IntensityMasterTrackToolStripMenuItem.Text)
  End Sub

  Private Sub MarkerTrackToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MarkerTrackToolStripMenuItem.Click
    AddNewTrack(New TTrack_Marker, MarkerTrackToolStripMenuItem.Text)
  End Sub

  ''' <summary>
  ''' Moves the selected tracks under the new group track, re-parented as TimeLineControl.DropTrack
  ''' does, and adds the group as a root track; one undo action. A track whose parent is selected
  ''' moves with its parent.
  ''' </summary>
  Private Sub GroupSelectedTracks(group As TBaseTrack, name As String)
    ' Example: A is a root track with a selected child A1, and B is a child of folder F. A1 is
    ' skipped because A is selected and it moves with A. A leaves the root list, B leaves F, and
    ' both go under the group, which joins the root.
    Dim tracks As List(Of TBaseTrack) = TimeLine1.GetSelectedTracks()
    If mSequence Is Nothing OrElse tracks.Count = 0 Then Return
    group.MySequence = mSequence
    group.Name = name
    group.Expandet = True
    UndoManager.BeginAction("Group Tracks")
    For Each track As TBaseTrack In tracks
      ' Root tracks have no parent, so Contains(Nothing) is False and they are processed.
      If tracks.Contains(track.ParentTrack) Then Continue For
      ' Recorded before removal and before group.AddTrack changes ParentTrack, so ListOfTrack
      ' still finds the old list.
      UndoManager.DeleteObject(ListOfTrack(track), track)
      ListOfTrack(track).Remove(track)
      ' Both parent properties are recorded before group.AddTrack sets them, so undo restores the
      ' old parent.
      UndoManager.BeforePropertyChange(track, "ParentTrack")
      UndoManager.BeforePropertyChange(track, "ParentTrackGUID")
      group.AddTrack(track)
      UndoManager.AddObject(group.ChildTracks(), track)
    Next
    ' The group always goes to the root, wherever the grouped tracks were.
    TimeLine1.AddTrack(group)
    UndoManager.AddObject(mSequence.TracksInHirachy, group)
    UndoManager.EndAction()
    TimeLine1.UpdateTimeLine(TLView.All)
  End Sub

  Private Sub GroupSelectedTracksToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles GroupSelectedTracksToolStripMenuItem1.Click
    ' The group is named after the New Folder or Master Track item's text.
    GroupSelectedTracks(New TTrack_Owner, NewFolderToolStripMenuItem.Text)
  End Sub

  Private Sub GroupSelectedTracksInMasterTrackToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles GroupSelectedTracksInMasterTrackToolStripMenuItem1.Click
    GroupSelectedTracks(New TTrack_MasterChase, MasterTrackToolStripMenuItem.Text)
  End Sub

  ''' <summary>Anchored tracks are drawn on top of the track view and do not scroll.</summary>
  Private Sub SetAnchorOfSelectedTracks(anchored As Boolean)
    Dim tracks As List(Of TBaseTrack) = TimeLine1.GetSelectedTracks()
    ' The old LockOnTop of every selected track is recorded first, so one undo restores them all.
    UndoManager.BeforePropertyChangeList("Anchor Tracks", tracks, {"LockOnTop"})
    For Each track As TBaseTrack In tracks
      track.LockOnTop = anchored
    Next
    TimeLine1.UpdateTimeLine(TLView.All)
  End Sub

  Private Sub AnchorSelectedTracksOnTopToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AnchorSelectedTracksOnTopToolStripMenuItem.Click
    SetAnchorOfSelectedTracks(True)
  End Sub

  Private Sub RemoveAnchorFromSelectedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RemoveAnchorFromSelectedToolStripMenuItem.Click
    SetAnchorOfSelectedTracks(False)
  End Sub

  ''' <summary>Loads the scene of the scene track into the programmer for editing.</summary>
  Private Sub EditSceneToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles EditSceneToolStripMenuItem1.Click
    Dim track As TTrack_Scenes = TryCast(mCurrentTrack, TTrack_Scenes)
    If track Is Nothing OrElse track.Scene Is Nothing Then Return
    ' The programmer is told afterwards so its views show the loaded scene.
    mProgrammerTools.EditScene(track.Scene, track)
    TEvent.Raise_UpdateProgrammerValues(Me)
  End Sub

  Private Sub EditSceneFadePathToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditSceneFadePathToolStripMenuItem.Click
    Dim track As TTrack_Scenes = TryCast(mCurrentTrack, TTrack_Scenes)
    If track Is Nothing OrElse track.Scene Is Nothing Then Return
    Core.GUIActionControl.EditSceneFadePath(track.Scene)
    TimeLine1.UpdateTimeLine(TLView.BlockView)
  End Sub

  ''' <summary>Offers the parameters and functions of the track's fixtures as child tracks.</summary>
  Private Sub ExtractParameterToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ExtractParameterToolStripMenuItem1.Click
    ' Starts empty. A scene track with a scene takes its used fixtures. With no current track, or
    ' a track of another kind, the list stays empty and nothing opens.
    Dim fixtures As New List(Of TFixture)
    If TypeOf mCurrentTrack Is TTrack_FixtureGroup Then fixtures = FixtureTools.GetFixturesFromSelectionGroup(CType(mCurrentTrack, TTrack_FixtureGroup).FixtureGroup)
    If TypeOf mCurrentTrack Is TTrack_Scenes AndAlso CType(mCurrentTrack, TTrack_Scenes).Scene IsNot Nothing Then fixtures = CType(mCurrentTrack, TTrack_Scenes).Scene.GetUsedFixtures
    If mCurrentTrack Is Nothing OrElse fixtures.Count = 0 Then Return
    Using dlg As New frmExtractParameterOrFunctions
      dlg.ShowDialog(Me, mCurrentTrack, fixtures)
    End Using
    ' Rebuilt however the dialog closed, since it may have added child tracks.
    TimeLine1.UpdateTimeLine(TLView.All)
  End Sub

  Private Sub DeleteToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles DeleteToolStripMenuItem4.Click
    Dim tracks As List(Of TBaseTrack) = TimeLine1.GetSelectedTracks()
    If mSequence Is Nothing OrElse tracks.Count = 0 Then Return
    If ShowMsgBox(MSG_REMOVE_FROM_SEQUENCE, MsgBoxStyle.YesNo Or MsgBoxStyle.Question) <> DialogResult.Yes Then Return
    UndoManager.BeginAction("Remove Tracks")
    For Each track As TBaseTrack In tracks
      ' Each track is removed from its own list, its parent's children or the sequence's root
      ' tracks, and recorded first so undo puts it back there.
      UndoManager.DeleteObject(ListOfTrack(track), track)
      ListOfTrack(track).Remove(track)
    Next
    UndoManager.EndAction()
    ' The current track may be among those removed.
    mCurrentTrack = Nothing
    TimeLine1.UpdateTimeLine(TLView.All)
  End Sub

  Private Sub SetAllTracksExpanded(expanded As Boolean)
    If mSequence Is Nothing Then Return
    For Each track As TBaseTrack In mSequence.GetAllTracks
      ' Only container tracks change. These changes are not recorded for undo.
      If track.IsContainer Then track.Expandet = expanded
    Next
    TimeLine1.UpdateTimeLine(TLView.All)
  End Sub

  Private Sub ExpandAllToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ExpandAllToolStripMenuItem2.Click
    SetAllTracksExpanded(True)
  End Sub

  Private Sub CollapsAllToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles CollapsAllToolStripMenuItem2.Click
    SetAllTracksExpanded(False)
  End Sub
#End Region

#Region "Block view"
  ''' <summary>
  ''' Picks the tool for a press: middle button pans, right button frames a selection, a grip
  ''' found while hovering takes its tool, Ctrl on a selected block clones, a selected block
  ''' moves, an empty place on a scene, any-scene or marker track draws a block; otherwise the
  ''' press selects.
  ''' </summary>
  Private Function ChooseEditorTool(e As MouseEventArgs) As TSequencerEditorBaseTool
    ' Example: a left press on an empty spot of a marker track, with no grip found, draws a marker
    ' block; the same press on an unselected block selects.
    If e.Button = MouseButtons.Middle Then Return New TSequencerTool_MoveTimeline(TimeLine1)
    If e.Button = MouseButtons.Right Then Return New TSequencerTool_SelectFromFrame(TimeLine1)
    ' The grip wins over the block under the pointer, so a press on an unselected block's edge
    ' resizes rather than selects.
    If mHoverTool IsNot Nothing Then Return mHoverTool
    Dim block As TBaseBlock = TimeLine1.GetBlockAtPoint(e.Location)
    Dim track As TBaseTrack = TimeLine1.GetTrackAtPoint(e.Location)
    If block IsNot Nothing AndAlso block.Selected Then
      If My.Computer.Keyboard.CtrlKeyDown Then Return New TSequencerTool_CloneBlocks(TimeLine1)
      Return New TSequencerTool_MoveBlocks(TimeLine1)
    End If
    If block Is Nothing AndAlso e.Button = MouseButtons.Left Then
      ' TTrack_Scenes is tested first, so it gets the scene-block tool even if it also counts as
      ' TTrack_BaseTrackWithScenes.
      If TypeOf track Is TTrack_Scenes Then Return New TSequencerTool_DrawSceneBlocks(TimeLine1)
      If TypeOf track Is TTrack_BaseTrackWithScenes Then Return New TSequencerTool_DrawAnySceneBlocks(TimeLine1)
      If TypeOf track Is TTrack_Marker Then Return New TSequencerTool_DrawMarkerBlock(TimeLine1)
    End If
    ' Reached by a left press on an unselected block or on an empty place of any other track.
    Return New TSequencerTool_SelectBlocks(TimeLine1)
  End Function

  Private Sub TimeLine1_OnBlockView_MouseDown(sender As Object, e As MouseEventArgs) Handles TimeLine1.OnBlockView_MouseDown
    If mSequence Is Nothing Then Return
    mMousePoint = e.Location
    ' A new tool is made for each press, except a hover tool, which is reused.
    mEditorTool = ChooseEditorTool(e)
    mEditorTool.MouseDown(sender, e)
  End Sub

  ''' <summary>Without a button the hover tools look for a grip under the pointer; with one the move goes to the pressed tool.</summary>
  Private Sub TimeLine1_OnBlockView_MouseMove(sender As Object, e As MouseEventArgs) Handles TimeLine1.OnBlockView_MouseMove
    If mSequence Is Nothing Then Return
    If e.Button = MouseButtons.None Then
      mHoverTool = Nothing
      For Each tool As TSequencerEditorBaseTool In mHoverTools
        ' Handled is reset before each tool, so a claim left from the previous move does not
        ' count.
        tool.Handled = False
        tool.MouseMove(sender, e)
        If tool.Handled Then
          mHoverTool = tool
          Exit For
        End If
      Next
    ElseIf mEditorTool IsNot Nothing Then
      ' A move with a button held but no pressed tool is ignored.
      mEditorTool.MouseMove(sender, e)
    End If
  End Sub

  ''' <summary>Ends the tool's gesture. A right click that framed nothing selects the block under the pointer and shows the block menu.</summary>
  Private Sub TimeLine1_OnBlockView_MouseUp(sender As Object, e As MouseEventArgs) Handles TimeLine1.OnBlockView_MouseUp
    If mSequence Is Nothing Then Return
    If mEditorTool IsNot Nothing Then mEditorTool.MouseUp(sender, e)
    ' A right press used the frame tool. If it did not set Handled, the click is treated as a
    ' request for the block menu.
    If e.Button = MouseButtons.Right AndAlso (mEditorTool Is Nothing OrElse Not mEditorTool.Handled) Then
      Dim block As TBaseBlock = TimeLine1.GetBlockAtPoint(e.Location)
      ' An unselected block under the pointer becomes the only selection; a selected one keeps the
      ' whole selection for the menu.
      If block IsNot Nothing AndAlso Not block.Selected Then
        TimeLine1.DeSelectAllBlocks()
        block.Selected = True
      End If
      cmMenuOnBlockView.Show(CType(sender, Control), e.Location)
    End If
    ' Both are cleared so the next press chooses afresh and the next buttonless move finds grips
    ' again.
    mEditorTool = Nothing
    mHoverTool = Nothing
  End Sub

  ''' <summary>The block a drop would create: a scene block for a scene, an audio or video block for a media file.</summary>
  Private Shared Function CreateBlockForDrop(data As IDataObject) As TBaseBlock
    If data.GetDataPresent(GetType(TScene)) Then
      Dim scene As TScene = CType(data.GetData(GetType(TScene)), TScene)
      ' The scene is kept by reference and by GUID, and its name becomes the block text.
      Return New TBlock_WithScene With {.Scene = scene, .SceneGUID = scene.GUID, .Text = scene.Name}
    End If
    Dim file As String = GetDroppedFile(data)
    ' Media blocks start 20 s long, as TSequencerTool_DrawAudioBlocks makes them.
    If IsFileOfType(file, AudioExtensions) Then Return New TBlock_AudioFile With {.FileName = file, .Text = IO.Path.GetFileName(file), .LengthTime = 20}
    If IsFileOfType(file, VideoExtensions) Then Return New TBlock_VideoFile With {.FileName = file, .Text = IO.Path.GetFileName(file), .LengthTime = 20}
    Return Nothing
  End Function

  Private Shared Function BlockFitsTrack(block As TBaseBlock, track As TBaseTrack) As Boolean
    ' Audio goes only on audio tracks and video only on video tracks; any other drop block, a
    ' scene block here, needs a track with scenes.
    If TypeOf block Is TBlock_AudioFile Then Return TypeOf track Is TTrack_Audio
    If TypeOf block Is TBlock_VideoFile Then Return TypeOf track Is TTrack_Video
    Return TypeOf track Is TTrack_BaseTrackWithScenes
  End Function

  Private Sub TimeLine1_OnBlockView_DragEnter(sender As Object, e As DragEventArgs) Handles TimeLine1.OnBlockView_DragEnter
    TimeLine1.GhostBlocks.Clear()
    ' One block is built per drag entry and reused by every DragOver; with no sequence there is
    ' none and the drop is refused.
    mDropBlock = If(mSequence Is Nothing, Nothing, CreateBlockForDrop(e.Data))
    e.Effect = If(mDropBlock IsNot Nothing, DropEffect(e), DragDropEffects.None)
  End Sub

  ''' <summary>Keeps the dropped block as a ghost on the track under the pointer, starting at the pointer's time.</summary>
  Private Sub TimeLine1_OnBlockView_DragOver(sender As Object, e As DragEventArgs) Handles TimeLine1.OnBlockView_DragOver
    ' Cleared on every move so only mDropBlock, on the current track, is shown. The effect stays
    ' None unless that track takes it.
    TimeLine1.GhostBlocks.Clear()
    e.Effect = DragDropEffects.None
    Dim track As TBaseTrack = TimeLine1.GetTrackAtPoint(New Point(e.X, e.Y))
    If mDropBlock IsNot Nothing AndAlso track IsNot Nothing AndAlso BlockFitsTrack(mDropBlock, track) Then
      mDropBlock.ParentTrack = track
      ' The block starts at the pointer's time, clamped at 0, and moves with each DragOver.
      mDropBlock.StartTime = Math.Max(0, TimeLine1.PixelToTime(e.X) + TimeLine1.TimeLeft)
      TimeLine1.GhostBlocks.Add(mDropBlock)
      e.Effect = DropEffect(e)
    End If
    TimeLine1.UpdateTimeLine(TLView.BlockView)
  End Sub

  Private Sub TimeLine1_OnBlockView_DragLeave(sender As Object, e As EventArgs) Handles TimeLine1.OnBlockView_DragLeave
    TimeLine1.GhostBlocks.Clear()
    TimeLine1.UpdateTimeLine(TLView.BlockView)
  End Sub

  ''' <summary>The ghosts become blocks of their tracks in one undo action; a dropped scene joins the sequence's scenes.</summary>
  Private Sub TimeLine1_OnBlockView_DragDrop(sender As Object, e As DragEventArgs) Handles TimeLine1.OnBlockView_DragDrop
    ' A ghost exists only if the last DragOver found a fitting track, so a drop anywhere else does
    ' nothing.
    If mSequence Is Nothing OrElse TimeLine1.GhostBlocks.Count = 0 Then Return
    TimeLine1.DeSelectAllBlocks()
    UndoManager.BeginAction("Add Event")
    For Each block As TBaseBlock In TimeLine1.GhostBlocks
      Dim sceneBlock As TBlock_WithScene = TryCast(block, TBlock_WithScene)
      ' The scene joins the sequence's scenes once, even if it is dropped again.
      If sceneBlock IsNot Nothing AndAlso Not mSequence.InternalSceneList.Contains(sceneBlock.Scene) Then
        mSequence.InternalSceneList.Add(sceneBlock.Scene)
        UndoManager.AddObject(mSequence.InternalSceneList, sceneBlock.Scene)
      End If
      block.Selected = True
      UndoManager.AddObject(block.ParentTrack.Blocks, block)
      block.ParentTrack.AddBlock(block)
    Next
    UndoManager.EndAction()
    TimeLine1.GhostBlocks.Clear()
    ' Cleared so the next drag builds a new block; this one now belongs to its track.
    mDropBlock = Nothing
    TimeLine1.UpdateTimeLine(TLView.All)
  End Sub
#End Region

#Region "Block menu"
  Private Sub cmMenuOnBlockView_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cmMenuOnBlockView.Opening
    If mSequence Is Nothing Then
      e.Cancel = True
      Return
    End If
    Dim blocks As List(Of TBaseBlock) = TimeLine1.GetSelectedBlocks()
    For Each item As ToolStripItem In {DeleteSelectedToolStripMenuItem, MuteToolStripMenuItem, DuplicateSelectedToolStripMenuItem2, ToFrontToolStripMenuItem, ToBackToolStripMenuItem}
      ' These items act on the selected blocks and need at least one.
      item.Enabled = blocks.Count > 0
    Next
    RenameToolStripMenuItem.Enabled = blocks.Count = 1
    CombineToolStripMenuItem2.Enabled = blocks.Count >= 2
    ' Enabled when any selected block is a combination.
    ResolveCombineToolStripMenuItem.Enabled = blocks.Exists(Function(b) TypeOf b Is TBlock_Combination)
    EditSceneToolStripMenuItem2.Enabled = blocks.Count = 1 AndAlso TypeOf blocks(0) Is TBlock_Scene
    EditScenePathToolStripMenuItem.Enabled = EditSceneToolStripMenuItem2.Enabled
  End Sub

  Private Sub RenameToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RenameToolStripMenuItem.Click
    Dim blocks As List(Of TBaseBlock) = TimeLine1.GetSelectedBlocks()
    If blocks.Count = 0 Then Return
    ' Only the first selected block is renamed; the menu item is enabled only when exactly one is
    ' selected.
    Dim name As String = ShowInputBox(MSG_INSERT_NEW_NAME, "", blocks(0).Text)
    If name = "" Then Return
    UndoManager.BeforePropertyChange("Rename Event", blocks(0), "Text")
    blocks(0).Text = name
    TimeLine1.UpdateTimeLine(TLView.BlockView)
  End Sub

  Private Sub DeleteSelectedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteSelectedToolStripMenuItem.Click
    Dim count As Integer = TimeLine1.GetSelectedBlocks().Count
    If count = 0 Then Return
    ' The question is built from its parts, as "delete", the count and "events", for example with
    ' 3 selected.
    If ShowMsgBox(MSG_DELETE & " " & count & " " & MSG_EVENTS, MsgBoxStyle.YesNo Or MsgBoxStyle.Question) <> DialogResult.Yes Then Return
    UndoManager.BeginAction("Delete Events")
    ' Deletion runs inside the open undo action so it is one undo step.
    TimeLine1.DeleteSelectedBlocks()
    UndoManager.EndAction()
    TimeLine1.UpdateTimeLine(TLView.All)
  End Sub

  ''' <summary>Each selected block gets a copy right after its end on the same track; the copies become the selection.</summary>
  Private Sub DuplicateSelectedToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles DuplicateSelectedToolStripMenuItem2.Click
    UndoManager.BeginAction("Duplicate Events")
    For Each block As TBaseBlock In TimeLine1.GetSelectedBlocks()
      Dim copy As TBaseBlock = block.Clone(True)
      ' Example: a block starting at 10 s and 4 s long gets a copy at 14 s.
      copy.StartTime = block.StartTime + block.LengthTime
      block.Selected = False
      copy.Selected = True
      block.ParentTrack.Blocks.Add(copy)
      ' Recorded after the copy is added, as one entry of the shared undo action.
      UndoManager.AddObject(block.ParentTrack.Blocks, copy)
    Next
    UndoManager.EndAction()
    TimeLine1.UpdateTimeLine(TLView.All)
  End Sub
#End Region

#Region "Tabs and form"
  Private Sub BG1_OnChangeSelectedIndex(sender As Object, e As EventArgs) Handles BG1.OnChangeSelectedIndex
    ' Guards against an index outside the tabs. A tab whose Tag is not a sequence passes Nothing
    ' and clears the view.
    If BG1.SelectedIndex < 0 OrElse BG1.SelectedIndex >= BG1.Items.Count Then Return
    ShowSequence(TryCast(BG1.Items(BG1.SelectedIndex).Tag, TSequence))
  End Sub

  Private Sub BG1_DragEnter(sender As Object, e As DragEventArgs) Handles BG1.DragEnter
    ' Only a dragged sequence can be dropped on the tabs.
    e.Effect = If(e.Data.GetDataPresent(GetType(TSequence)), DropEffect(e), DragDropEffects.None)
  End Sub

  Private Sub BG1_DragOver(sender As Object, e As DragEventArgs) Handles BG1.DragOver
    e.Effect = If(e.Data.GetDataPresent(GetType(TSequence)), DropEffect(e), DragDropEffects.None)
  End Sub

  Private Sub BG1_DragDrop(sender As Object, e As DragEventArgs) Handles BG1.DragDrop
    ' A dropped sequence opens the same way as from the engine event: its tab is found or added.
    If e.Data.GetDataPresent(GetType(TSequence)) Then LoadSequenceInSequencerForm(e.Data.GetData(GetType(TSequence)))
  End Sub

  ''' <summary>Stops playback and the timers and lets go of the engine's shared events, which would otherwise keep the window alive.</summary>
  Private Sub frmScreen_SequencerTimeLine_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
    ' If another handler has already cancelled the close, the window stays and keeps its handlers.
    If e.Cancel Then Return
    If mSequence IsNot Nothing Then mSequence.Stop()
    tiRefreshView.Enabled = False
    tiSpool.Enabled = False
    RemoveHandler TEvent.RefreshSequencerForm, AddressOf OnRefreshSequencerForm
    RemoveHandler TEvent.AfterSelectionChange, AddressOf AfterSelectionChange
    ' The engine may already be gone at shutdown, so this removal is guarded.
    If Core.Session IsNot Nothing AndAlso Core.Session.V3DEngine IsNot Nothing Then RemoveHandler Core.Session.V3DEngine.Toolset.AnimationPathTool.OnSplineChanged, AddressOf OnSplineChanged
    RemoveHandler TEvent.LoadSequenceInSequencerForm, AddressOf LoadSequenceInSequencerForm
    RemoveHandler UndoManager.AfterDoUndoRedo, AddressOf Undo_AfterDoUndoRedo
    RemoveHandler TEvent.Sequence_StopOnEnd, AddressOf OnSequence_StopOnEnd
    RemoveHandler TEvent.ObjectSettingsPropertyChanged, AddressOf EObjectSettingsPropertyChanged
    RemoveHandler TEvent.Sequence_StateChanged, AddressOf Sequence_StateChanged
    RemoveHandler TEvent.Sequence_Editor_Press_Play, AddressOf Sequence_Editor_Press_Play
    RemoveHandler TEvent.Sequence_Editor_Press_Stop, AddressOf Sequence_Editor_Press_Stop
    RemoveHandler TEvent.Sequence_Editor_Press_JumpFirst, AddressOf Sequence_Editor_Press_JumpFirst
    RemoveHandler TEvent.Sequence_Editor_ComputeState, AddressOf Sequence_Editor_ComputeState
  End Sub

  ''' <summary>Space plays or stops, Delete deletes the selected blocks, Home and End jump to the start and the end.</summary>
  Private Sub frmScreen_SequencerTimeLine_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
    If mSequence Is Nothing Then Return
    Select Case e.KeyCode
      Case Keys.Space
        ' Space toggles: a stopped sequence plays and any other state stops.
        If mSequence.GetState = TSequence.SequencePlayStates.stopped Then Sequence_Editor_Press_Play(Me) Else Sequence_Editor_Press_Stop(Me)
      Case Keys.Delete
        ' Goes through the menu handler, so the confirmation and undo action apply as from the
        ' menu.
        DeleteSelectedToolStripMenuItem_Click(Me, e)
      Case Keys.Home
        Sequence_Editor_Press_JumpFirst(Me)
      Case Keys.End
        ' End reuses the last button's handler, which jumps to the end and moves the scrollbar.
        btnJumpLast_Click(Me, e)
      Case Else
        ' Other keys leave Handled False for the rest of the form.
        Return
    End Select
    e.Handled = True
  End Sub

  ''' <summary>Letting go of Ctrl ends the clone grip found while hovering.</summary>
  Private Sub frmScreen_SequencerTimeLine_KeyUp(sender As Object, e As KeyEventArgs) Handles MyBase.KeyUp
    ' The clone grip is found only while Ctrl is held over a selected block, so letting go of Ctrl
    ' drops it and restores the cursor.
    If e.KeyCode = Keys.ControlKey AndAlso TypeOf mHoverTool Is TSequencerTool_CloneBlocks Then
      mHoverTool = Nothing
      Cursor.Current = Cursors.Default
    End If
  End Sub
#End Region
End Class
