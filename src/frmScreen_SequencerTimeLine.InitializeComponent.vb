Option Strict Off
Imports System.ComponentModel

Partial Class frmScreen_SequencerTimeLine
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmScreen_SequencerTimeLine))
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tiRefreshView = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.btnMergeSequence = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnSnapping = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnSequenceSettings = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.chkSyncEnabled = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnRenderVideo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnLoop = New System.Windows.Forms.ToolStripDropDownButton()
        Me.chkLoopNone = New System.Windows.Forms.ToolStripMenuItem()
        Me.chkLoopRegion = New System.Windows.Forms.ToolStripMenuItem()
        Me.chkLoopSequence = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnComputeState = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsPlayControl = New System.Windows.Forms.ToolStrip()
        Me.btnJumpStart = New System.Windows.Forms.ToolStripButton()
        Me.btnSpoolLeft = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnJumpLeft = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnStop = New System.Windows.Forms.ToolStripButton()
        Me.btnPlay = New System.Windows.Forms.ToolStripButton()
        Me.btnSpoolForward = New System.Windows.Forms.ToolStripButton()
        Me.btnJumpLast = New System.Windows.Forms.ToolStripButton()
        Me.tiSpool = New System.Windows.Forms.Timer(Me.components)
        Me.BG1 = New DControls.SNButtonGroup()
        Me.cmOnMarkerArea = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddNewMarkerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmOnMarker = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.RenameToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmLocators = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SetLeftLocatorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetRightLocatorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.JumpToToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripSeparator()
        Me.ComputeBpMBetweenLocatorsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmMenuOnTrackView = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NewFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewTrackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnySceneTrackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewSceneTrackFromProgrammerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewFixtureTrackFromSelectedFixturesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripSeparator()
        Me.SequenceTrackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MsgCueTrackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScriptTrackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem20 = New System.Windows.Forms.ToolStripSeparator()
        Me.AudioTrackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VideoTrackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripSeparator()
        Me.DMXStreamTrackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MultimediaStreamTrackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripSeparator()
        Me.MasterTrackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpeedMasterTrackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IntensityMasterTrackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MarkerTrackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem27 = New System.Windows.Forms.ToolStripSeparator()
        Me.GroupSelectedTracksToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupSelectedTracksInMasterTrackToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem22 = New System.Windows.Forms.ToolStripSeparator()
        Me.AnchorSelectedTracksOnTopToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveAnchorFromSelectedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem25 = New System.Windows.Forms.ToolStripSeparator()
        Me.EditSceneToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditSceneFadePathToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditFixtureGroupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem23 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExtractParameterToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddKeyframePropertyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem26 = New System.Windows.Forms.ToolStripSeparator()
        Me.DeleteToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem24 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExpandAllToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CollapsAllToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmMenuOnBlockView = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.RenameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteSelectedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MuteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.DuplicateSelectedToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToFrontToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToBackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.CombineToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResolveCombineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.EditSceneToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditScenePathToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.AddDMXStreamToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddWDSStreamToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.AddReleaseItemToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TimeLine1 = New TimeLineControl()
        Me.CopyLocatorRangeToSongpositionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip4.SuspendLayout()
        Me.tsPlayControl.SuspendLayout()
        Me.cmOnMarkerArea.SuspendLayout()
        Me.cmOnMarker.SuspendLayout()
        Me.cmLocators.SuspendLayout()
        Me.cmMenuOnTrackView.SuspendLayout()
        Me.cmMenuOnBlockView.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 26)
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 26)
        '
        'tiRefreshView
        '
        Me.tiRefreshView.Interval = 30
        '
        'ToolStrip4
        '
        Me.ToolStrip4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnMergeSequence, Me.ToolStripSeparator9, Me.btnSnapping, Me.ToolStripSeparator2, Me.btnSequenceSettings, Me.ToolStripSeparator3, Me.chkSyncEnabled, Me.ToolStripSeparator7, Me.btnRenderVideo, Me.ToolStripSeparator8, Me.btnLoop, Me.ToolStripSeparator1, Me.btnComputeState, Me.ToolStripSeparator6})
        Me.ToolStrip4.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStrip4.Size = New System.Drawing.Size(486, 26)
        Me.ToolStrip4.TabIndex = 8
        Me.ToolStrip4.Text = "ToolStrip4"
        '
        'btnMergeSequence
        '
        Me.btnMergeSequence.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnMergeSequence.Image = Global.Depence_2.My.Resources.Resources.MergeShow_24
        Me.btnMergeSequence.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnMergeSequence.Name = "btnMergeSequence"
        Me.btnMergeSequence.Size = New System.Drawing.Size(23, 23)
        Me.btnMergeSequence.Text = "ToolStripButton1"
        Me.btnMergeSequence.ToolTipText = "Merge Timeline Show"
        Me.btnMergeSequence.Visible = False
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 26)
        Me.ToolStripSeparator9.Visible = False
        '
        'btnSnapping
        '
        Me.btnSnapping.Checked = True
        Me.btnSnapping.CheckState = System.Windows.Forms.CheckState.Checked
        Me.btnSnapping.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSnapping.Image = Global.Depence_2.My.Resources.Resources.SnapEnabled_16
        Me.btnSnapping.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSnapping.Name = "btnSnapping"
        Me.btnSnapping.Size = New System.Drawing.Size(23, 23)
        Me.btnSnapping.ToolTipText = "Snapping on/off"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 26)
        Me.ToolStripSeparator2.Visible = False
        '
        'btnSequenceSettings
        '
        Me.btnSequenceSettings.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSequenceSettings.Image = Global.Depence_2.My.Resources.Resources.Settings_16px
        Me.btnSequenceSettings.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSequenceSettings.Name = "btnSequenceSettings"
        Me.btnSequenceSettings.Size = New System.Drawing.Size(23, 23)
        Me.btnSequenceSettings.Text = "ToolStripButton1"
        Me.btnSequenceSettings.ToolTipText = "Sequence Settings"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 26)
        '
        'chkSyncEnabled
        '
        Me.chkSyncEnabled.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.chkSyncEnabled.Image = Global.Depence_2.My.Resources.Resources.TimecodeDisabled_16
        Me.chkSyncEnabled.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.chkSyncEnabled.Name = "chkSyncEnabled"
        Me.chkSyncEnabled.Size = New System.Drawing.Size(23, 23)
        Me.chkSyncEnabled.Text = "ToolStripButton2"
        Me.chkSyncEnabled.ToolTipText = "Synchronization On / Off"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 26)
        '
        'btnRenderVideo
        '
        Me.btnRenderVideo.Image = Global.Depence_2.My.Resources.Resources.Obj_VideoProjector_16px
        Me.btnRenderVideo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRenderVideo.Name = "btnRenderVideo"
        Me.btnRenderVideo.Size = New System.Drawing.Size(64, 23)
        Me.btnRenderVideo.Text = "Render"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 26)
        '
        'btnLoop
        '
        Me.btnLoop.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.chkLoopNone, Me.chkLoopRegion, Me.chkLoopSequence})
        Me.btnLoop.Image = Global.Depence_2.My.Resources.Resources.Depence_2_Icons_Rotate
        Me.btnLoop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnLoop.Name = "btnLoop"
        Me.btnLoop.Size = New System.Drawing.Size(82, 23)
        Me.btnLoop.Text = "No Loop"
        '
        'chkLoopNone
        '
        Me.chkLoopNone.Checked = True
        Me.chkLoopNone.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLoopNone.Name = "chkLoopNone"
        Me.chkLoopNone.Size = New System.Drawing.Size(155, 22)
        Me.chkLoopNone.Text = "No Loop"
        '
        'chkLoopRegion
        '
        Me.chkLoopRegion.Name = "chkLoopRegion"
        Me.chkLoopRegion.Size = New System.Drawing.Size(155, 22)
        Me.chkLoopRegion.Text = "Loop Region"
        '
        'chkLoopSequence
        '
        Me.chkLoopSequence.Name = "chkLoopSequence"
        Me.chkLoopSequence.Size = New System.Drawing.Size(155, 22)
        Me.chkLoopSequence.Text = "Loop Sequence"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 26)
        '
        'btnComputeState
        '
        Me.btnComputeState.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnComputeState.Image = CType(resources.GetObject("btnComputeState.Image"), System.Drawing.Image)
        Me.btnComputeState.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnComputeState.Name = "btnComputeState"
        Me.btnComputeState.Size = New System.Drawing.Size(90, 23)
        Me.btnComputeState.Text = "Compute State"
        Me.btnComputeState.ToolTipText = "computes the  dmx output status on current songposition"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 26)
        '
        'tsPlayControl
        '
        Me.tsPlayControl.AutoSize = False
        Me.tsPlayControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tsPlayControl.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsPlayControl.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsPlayControl.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnJumpStart, Me.btnSpoolLeft, Me.ToolStripSeparator11, Me.btnJumpLeft, Me.ToolStripSeparator10, Me.btnStop, Me.btnPlay, Me.ToolStripSeparator4, Me.btnSpoolForward, Me.ToolStripSeparator5, Me.btnJumpLast})
        Me.tsPlayControl.Location = New System.Drawing.Point(486, 0)
        Me.tsPlayControl.Name = "tsPlayControl"
        Me.tsPlayControl.Size = New System.Drawing.Size(487, 26)
        Me.tsPlayControl.TabIndex = 5
        Me.tsPlayControl.Text = "ToolStrip1"
        '
        'btnJumpStart
        '
        Me.btnJumpStart.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnJumpStart.Image = Global.Depence_2.My.Resources.Resources.JumpFirst_24
        Me.btnJumpStart.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnJumpStart.Name = "btnJumpStart"
        Me.btnJumpStart.Size = New System.Drawing.Size(28, 23)
        Me.btnJumpStart.Text = "ToolStripButton1"
        Me.btnJumpStart.ToolTipText = "Jump first"
        '
        'btnSpoolLeft
        '
        Me.btnSpoolLeft.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSpoolLeft.Image = Global.Depence_2.My.Resources.Resources.Backward_24
        Me.btnSpoolLeft.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSpoolLeft.Name = "btnSpoolLeft"
        Me.btnSpoolLeft.Size = New System.Drawing.Size(28, 23)
        Me.btnSpoolLeft.Text = "ToolStripButton3"
        Me.btnSpoolLeft.ToolTipText = "Rewind"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 26)
        '
        'btnJumpLeft
        '
        Me.btnJumpLeft.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnJumpLeft.Image = Global.Depence_2.My.Resources.Resources.LocatorJump_24
        Me.btnJumpLeft.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnJumpLeft.Name = "btnJumpLeft"
        Me.btnJumpLeft.Size = New System.Drawing.Size(28, 23)
        Me.btnJumpLeft.Text = "ToolStripButton4"
        Me.btnJumpLeft.ToolTipText = "Jump Left Locator"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 26)
        '
        'btnStop
        '
        Me.btnStop.Checked = True
        Me.btnStop.CheckState = System.Windows.Forms.CheckState.Checked
        Me.btnStop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnStop.Image = Global.Depence_2.My.Resources.Resources.SeqStop_24
        Me.btnStop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(28, 23)
        Me.btnStop.Text = "ToolStripButton5"
        Me.btnStop.ToolTipText = "Stop"
        '
        'btnPlay
        '
        Me.btnPlay.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPlay.Image = Global.Depence_2.My.Resources.Resources.SeqPlay_24
        Me.btnPlay.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPlay.Name = "btnPlay"
        Me.btnPlay.Size = New System.Drawing.Size(28, 23)
        Me.btnPlay.ToolTipText = "Play"
        '
        'btnSpoolForward
        '
        Me.btnSpoolForward.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSpoolForward.Image = Global.Depence_2.My.Resources.Resources.Forward_24
        Me.btnSpoolForward.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSpoolForward.Name = "btnSpoolForward"
        Me.btnSpoolForward.Size = New System.Drawing.Size(28, 23)
        Me.btnSpoolForward.Text = "ToolStripButton9"
        Me.btnSpoolForward.ToolTipText = "Forward"
        '
        'btnJumpLast
        '
        Me.btnJumpLast.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnJumpLast.Image = Global.Depence_2.My.Resources.Resources.JumpEnd_24
        Me.btnJumpLast.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnJumpLast.Name = "btnJumpLast"
        Me.btnJumpLast.Size = New System.Drawing.Size(28, 23)
        Me.btnJumpLast.Text = "ToolStripButton21"
        Me.btnJumpLast.ToolTipText = "Jump to End"
        '
        'tiSpool
        '
        Me.tiSpool.Interval = 30
        '
        'BG1
        '
        Me.BG1.AllowDrawControlBoxes = False
        Me.BG1.AllowDrop = True
        Me.BG1.BackColor_GradientDown = System.Drawing.SystemColors.Control
        Me.BG1.BackColor_GradientUp = System.Drawing.SystemColors.ControlLight
        Me.BG1.ButtonAutoSize = False
        Me.BG1.ButtonColor_Checked = System.Drawing.SystemColors.ControlDarkDark
        Me.BG1.ButtonColor_GradientDown = System.Drawing.SystemColors.ControlDark
        Me.BG1.ButtonColor_GradientUp = System.Drawing.SystemColors.ControlLight
        Me.BG1.ButtonWidth = 120
        Me.BG1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BG1.DrawText = True
        Me.BG1.IconSize = 16
        Me.BG1.Location = New System.Drawing.Point(3, 3)
        Me.BG1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.BG1.MultiSelect = False
        Me.BG1.Name = "BG1"
        Me.BG1.SelectedIndex = 0
        Me.BG1.Size = New System.Drawing.Size(967, 23)
        Me.BG1.TabIndex = 12
        '
        'cmOnMarkerArea
        '
        Me.cmOnMarkerArea.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddNewMarkerToolStripMenuItem})
        Me.cmOnMarkerArea.Name = "cmOnMarkerArea"
        Me.cmOnMarkerArea.Size = New System.Drawing.Size(162, 26)
        '
        'AddNewMarkerToolStripMenuItem
        '
        Me.AddNewMarkerToolStripMenuItem.Name = "AddNewMarkerToolStripMenuItem"
        Me.AddNewMarkerToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.AddNewMarkerToolStripMenuItem.Text = "Add new Marker"
        '
        'cmOnMarker
        '
        Me.cmOnMarker.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RenameToolStripMenuItem2, Me.DeleteToolStripMenuItem3})
        Me.cmOnMarker.Name = "cmOnMarker"
        Me.cmOnMarker.Size = New System.Drawing.Size(115, 48)
        '
        'RenameToolStripMenuItem2
        '
        Me.RenameToolStripMenuItem2.Name = "RenameToolStripMenuItem2"
        Me.RenameToolStripMenuItem2.Size = New System.Drawing.Size(114, 22)
        Me.RenameToolStripMenuItem2.Text = "rename"
        '
        'DeleteToolStripMenuItem3
        '
        Me.DeleteToolStripMenuItem3.Name = "DeleteToolStripMenuItem3"
        Me.DeleteToolStripMenuItem3.Size = New System.Drawing.Size(114, 22)
        Me.DeleteToolStripMenuItem3.Text = "delete"
        '
        'cmLocators
        '
        Me.cmLocators.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SetLeftLocatorToolStripMenuItem, Me.SetRightLocatorToolStripMenuItem, Me.JumpToToolStripMenuItem, Me.ToolStripMenuItem16, Me.ComputeBpMBetweenLocatorsToolStripMenuItem, Me.CopyLocatorRangeToSongpositionToolStripMenuItem})
        Me.cmLocators.Name = "cmLocators"
        Me.cmLocators.Size = New System.Drawing.Size(269, 142)
        '
        'SetLeftLocatorToolStripMenuItem
        '
        Me.SetLeftLocatorToolStripMenuItem.Name = "SetLeftLocatorToolStripMenuItem"
        Me.SetLeftLocatorToolStripMenuItem.Size = New System.Drawing.Size(268, 22)
        Me.SetLeftLocatorToolStripMenuItem.Text = "set left Locator"
        '
        'SetRightLocatorToolStripMenuItem
        '
        Me.SetRightLocatorToolStripMenuItem.Name = "SetRightLocatorToolStripMenuItem"
        Me.SetRightLocatorToolStripMenuItem.Size = New System.Drawing.Size(268, 22)
        Me.SetRightLocatorToolStripMenuItem.Text = "set right Locator"
        '
        'JumpToToolStripMenuItem
        '
        Me.JumpToToolStripMenuItem.Name = "JumpToToolStripMenuItem"
        Me.JumpToToolStripMenuItem.Size = New System.Drawing.Size(268, 22)
        Me.JumpToToolStripMenuItem.Text = "Jump to"
        Me.JumpToToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(265, 6)
        '
        'ComputeBpMBetweenLocatorsToolStripMenuItem
        '
        Me.ComputeBpMBetweenLocatorsToolStripMenuItem.Name = "ComputeBpMBetweenLocatorsToolStripMenuItem"
        Me.ComputeBpMBetweenLocatorsToolStripMenuItem.Size = New System.Drawing.Size(268, 22)
        Me.ComputeBpMBetweenLocatorsToolStripMenuItem.Text = "Compute BpM between Locators"
        '
        'cmMenuOnTrackView
        '
        Me.cmMenuOnTrackView.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewFolderToolStripMenuItem, Me.NewTrackToolStripMenuItem, Me.ToolStripMenuItem27, Me.GroupSelectedTracksToolStripMenuItem1, Me.GroupSelectedTracksInMasterTrackToolStripMenuItem1, Me.ToolStripMenuItem22, Me.AnchorSelectedTracksOnTopToolStripMenuItem, Me.RemoveAnchorFromSelectedToolStripMenuItem, Me.ToolStripMenuItem25, Me.EditSceneToolStripMenuItem1, Me.EditSceneFadePathToolStripMenuItem, Me.EditFixtureGroupToolStripMenuItem, Me.ToolStripMenuItem23, Me.ExtractParameterToolStripMenuItem1, Me.AddKeyframePropertyToolStripMenuItem, Me.ToolStripMenuItem26, Me.DeleteToolStripMenuItem4, Me.ToolStripMenuItem24, Me.ExpandAllToolStripMenuItem2, Me.CollapsAllToolStripMenuItem2, Me.ToolStripMenuItem9, Me.SettingsToolStripMenuItem})
        Me.cmMenuOnTrackView.Name = "cmMenuOnTrackView"
        Me.cmMenuOnTrackView.Size = New System.Drawing.Size(273, 376)
        '
        'NewFolderToolStripMenuItem
        '
        Me.NewFolderToolStripMenuItem.Name = "NewFolderToolStripMenuItem"
        Me.NewFolderToolStripMenuItem.Size = New System.Drawing.Size(272, 22)
        Me.NewFolderToolStripMenuItem.Text = "New Folder"
        '
        'NewTrackToolStripMenuItem
        '
        Me.NewTrackToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AnySceneTrackToolStripMenuItem, Me.NewSceneTrackFromProgrammerToolStripMenuItem, Me.NewFixtureTrackFromSelectedFixturesToolStripMenuItem, Me.ToolStripMenuItem18, Me.SequenceTrackToolStripMenuItem, Me.MsgCueTrackToolStripMenuItem, Me.ScriptTrackToolStripMenuItem, Me.ToolStripMenuItem20, Me.AudioTrackToolStripMenuItem, Me.VideoTrackToolStripMenuItem, Me.ToolStripMenuItem21, Me.DMXStreamTrackToolStripMenuItem, Me.MultimediaStreamTrackToolStripMenuItem, Me.ToolStripMenuItem19, Me.MasterTrackToolStripMenuItem, Me.SpeedMasterTrackToolStripMenuItem, Me.IntensityMasterTrackToolStripMenuItem, Me.ToolStripMenuItem1, Me.MarkerTrackToolStripMenuItem})
        Me.NewTrackToolStripMenuItem.Name = "NewTrackToolStripMenuItem"
        Me.NewTrackToolStripMenuItem.Size = New System.Drawing.Size(272, 22)
        Me.NewTrackToolStripMenuItem.Text = "New Track"
        '
        'AnySceneTrackToolStripMenuItem
        '
        Me.AnySceneTrackToolStripMenuItem.Name = "AnySceneTrackToolStripMenuItem"
        Me.AnySceneTrackToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.AnySceneTrackToolStripMenuItem.Text = "Any Scene Track"
        '
        'NewSceneTrackFromProgrammerToolStripMenuItem
        '
        Me.NewSceneTrackFromProgrammerToolStripMenuItem.Name = "NewSceneTrackFromProgrammerToolStripMenuItem"
        Me.NewSceneTrackFromProgrammerToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.NewSceneTrackFromProgrammerToolStripMenuItem.Text = "Scene Track from Programmer"
        '
        'NewFixtureTrackFromSelectedFixturesToolStripMenuItem
        '
        Me.NewFixtureTrackFromSelectedFixturesToolStripMenuItem.Name = "NewFixtureTrackFromSelectedFixturesToolStripMenuItem"
        Me.NewFixtureTrackFromSelectedFixturesToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.NewFixtureTrackFromSelectedFixturesToolStripMenuItem.Text = "Fixture Track from selected Fixtures"
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Size = New System.Drawing.Size(256, 6)
        '
        'SequenceTrackToolStripMenuItem
        '
        Me.SequenceTrackToolStripMenuItem.Name = "SequenceTrackToolStripMenuItem"
        Me.SequenceTrackToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.SequenceTrackToolStripMenuItem.Text = "Sequence Track"
        '
        'MsgCueTrackToolStripMenuItem
        '
        Me.MsgCueTrackToolStripMenuItem.Name = "MsgCueTrackToolStripMenuItem"
        Me.MsgCueTrackToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.MsgCueTrackToolStripMenuItem.Text = "MsgCue Track"
        '
        'ScriptTrackToolStripMenuItem
        '
        Me.ScriptTrackToolStripMenuItem.Name = "ScriptTrackToolStripMenuItem"
        Me.ScriptTrackToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.ScriptTrackToolStripMenuItem.Text = "Script Track"
        '
        'ToolStripMenuItem20
        '
        Me.ToolStripMenuItem20.Name = "ToolStripMenuItem20"
        Me.ToolStripMenuItem20.Size = New System.Drawing.Size(256, 6)
        '
        'AudioTrackToolStripMenuItem
        '
        Me.AudioTrackToolStripMenuItem.Name = "AudioTrackToolStripMenuItem"
        Me.AudioTrackToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.AudioTrackToolStripMenuItem.Text = "Audio Track"
        '
        'VideoTrackToolStripMenuItem
        '
        Me.VideoTrackToolStripMenuItem.Name = "VideoTrackToolStripMenuItem"
        Me.VideoTrackToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.VideoTrackToolStripMenuItem.Text = "Video Track"
        '
        'ToolStripMenuItem21
        '
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        Me.ToolStripMenuItem21.Size = New System.Drawing.Size(256, 6)
        '
        'DMXStreamTrackToolStripMenuItem
        '
        Me.DMXStreamTrackToolStripMenuItem.Name = "DMXStreamTrackToolStripMenuItem"
        Me.DMXStreamTrackToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.DMXStreamTrackToolStripMenuItem.Text = "DMX Stream Track"
        '
        'MultimediaStreamTrackToolStripMenuItem
        '
        Me.MultimediaStreamTrackToolStripMenuItem.Name = "MultimediaStreamTrackToolStripMenuItem"
        Me.MultimediaStreamTrackToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.MultimediaStreamTrackToolStripMenuItem.Text = "Multimedia Stream Track"
        '
        'ToolStripMenuItem19
        '
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        Me.ToolStripMenuItem19.Size = New System.Drawing.Size(256, 6)
        '
        'MasterTrackToolStripMenuItem
        '
        Me.MasterTrackToolStripMenuItem.Name = "MasterTrackToolStripMenuItem"
        Me.MasterTrackToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.MasterTrackToolStripMenuItem.Text = "Master Track"
        '
        'SpeedMasterTrackToolStripMenuItem
        '
        Me.SpeedMasterTrackToolStripMenuItem.Name = "SpeedMasterTrackToolStripMenuItem"
        Me.SpeedMasterTrackToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.SpeedMasterTrackToolStripMenuItem.Text = "Speed Master Track"
        '
        'IntensityMasterTrackToolStripMenuItem
        '
        Me.IntensityMasterTrackToolStripMenuItem.Name = "IntensityMasterTrackToolStripMenuItem"
        Me.IntensityMasterTrackToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.IntensityMasterTrackToolStripMenuItem.Text = "Intensity Master Track"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(256, 6)
        '
        'MarkerTrackToolStripMenuItem
        '
        Me.MarkerTrackToolStripMenuItem.Name = "MarkerTrackToolStripMenuItem"
        Me.MarkerTrackToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.MarkerTrackToolStripMenuItem.Text = "Marker Track"
        '
        'ToolStripMenuItem27
        '
        Me.ToolStripMenuItem27.Name = "ToolStripMenuItem27"
        Me.ToolStripMenuItem27.Size = New System.Drawing.Size(269, 6)
        '
        'GroupSelectedTracksToolStripMenuItem1
        '
        Me.GroupSelectedTracksToolStripMenuItem1.Name = "GroupSelectedTracksToolStripMenuItem1"
        Me.GroupSelectedTracksToolStripMenuItem1.Size = New System.Drawing.Size(272, 22)
        Me.GroupSelectedTracksToolStripMenuItem1.Text = "Group selected Tracks"
        '
        'GroupSelectedTracksInMasterTrackToolStripMenuItem1
        '
        Me.GroupSelectedTracksInMasterTrackToolStripMenuItem1.Name = "GroupSelectedTracksInMasterTrackToolStripMenuItem1"
        Me.GroupSelectedTracksInMasterTrackToolStripMenuItem1.Size = New System.Drawing.Size(272, 22)
        Me.GroupSelectedTracksInMasterTrackToolStripMenuItem1.Text = "Group selected Tracks in Master-Track"
        '
        'ToolStripMenuItem22
        '
        Me.ToolStripMenuItem22.Name = "ToolStripMenuItem22"
        Me.ToolStripMenuItem22.Size = New System.Drawing.Size(269, 6)
        '
        'AnchorSelectedTracksOnTopToolStripMenuItem
        '
        Me.AnchorSelectedTracksOnTopToolStripMenuItem.Name = "AnchorSelectedTracksOnTopToolStripMenuItem"
        Me.AnchorSelectedTracksOnTopToolStripMenuItem.Size = New System.Drawing.Size(272, 22)
        Me.AnchorSelectedTracksOnTopToolStripMenuItem.Text = "Anchor selected Tracks on Top"
        '
        'RemoveAnchorFromSelectedToolStripMenuItem
        '
        Me.RemoveAnchorFromSelectedToolStripMenuItem.Name = "RemoveAnchorFromSelectedToolStripMenuItem"
        Me.RemoveAnchorFromSelectedToolStripMenuItem.Size = New System.Drawing.Size(272, 22)
        Me.RemoveAnchorFromSelectedToolStripMenuItem.Text = "Remove Anchor from selected"
        '
        'ToolStripMenuItem25
        '
        Me.ToolStripMenuItem25.Name = "ToolStripMenuItem25"
        Me.ToolStripMenuItem25.Size = New System.Drawing.Size(269, 6)
        '
        'EditSceneToolStripMenuItem1
        '
        Me.EditSceneToolStripMenuItem1.Name = "EditSceneToolStripMenuItem1"
        Me.EditSceneToolStripMenuItem1.Size = New System.Drawing.Size(272, 22)
        Me.EditSceneToolStripMenuItem1.Text = "Edit Scene"
        '
        'EditSceneFadePathToolStripMenuItem
        '
        Me.EditSceneFadePathToolStripMenuItem.Name = "EditSceneFadePathToolStripMenuItem"
        Me.EditSceneFadePathToolStripMenuItem.Size = New System.Drawing.Size(272, 22)
        Me.EditSceneFadePathToolStripMenuItem.Text = "Edit Scene Fade-Path"
        '
        'EditFixtureGroupToolStripMenuItem
        '
        Me.EditFixtureGroupToolStripMenuItem.Name = "EditFixtureGroupToolStripMenuItem"
        Me.EditFixtureGroupToolStripMenuItem.Size = New System.Drawing.Size(272, 22)
        Me.EditFixtureGroupToolStripMenuItem.Text = "Edit Fixture Group"
        '
        'ToolStripMenuItem23
        '
        Me.ToolStripMenuItem23.Name = "ToolStripMenuItem23"
        Me.ToolStripMenuItem23.Size = New System.Drawing.Size(269, 6)
        '
        'ExtractParameterToolStripMenuItem1
        '
        Me.ExtractParameterToolStripMenuItem1.Name = "ExtractParameterToolStripMenuItem1"
        Me.ExtractParameterToolStripMenuItem1.Size = New System.Drawing.Size(272, 22)
        Me.ExtractParameterToolStripMenuItem1.Text = "Extract Parameter"
        '
        'AddKeyframePropertyToolStripMenuItem
        '
        Me.AddKeyframePropertyToolStripMenuItem.Name = "AddKeyframePropertyToolStripMenuItem"
        Me.AddKeyframePropertyToolStripMenuItem.Size = New System.Drawing.Size(272, 22)
        Me.AddKeyframePropertyToolStripMenuItem.Text = "Add Keyframe Property"
        '
        'ToolStripMenuItem26
        '
        Me.ToolStripMenuItem26.Name = "ToolStripMenuItem26"
        Me.ToolStripMenuItem26.Size = New System.Drawing.Size(269, 6)
        '
        'DeleteToolStripMenuItem4
        '
        Me.DeleteToolStripMenuItem4.Name = "DeleteToolStripMenuItem4"
        Me.DeleteToolStripMenuItem4.Size = New System.Drawing.Size(272, 22)
        Me.DeleteToolStripMenuItem4.Text = "Delete"
        '
        'ToolStripMenuItem24
        '
        Me.ToolStripMenuItem24.Name = "ToolStripMenuItem24"
        Me.ToolStripMenuItem24.Size = New System.Drawing.Size(269, 6)
        '
        'ExpandAllToolStripMenuItem2
        '
        Me.ExpandAllToolStripMenuItem2.Name = "ExpandAllToolStripMenuItem2"
        Me.ExpandAllToolStripMenuItem2.Size = New System.Drawing.Size(272, 22)
        Me.ExpandAllToolStripMenuItem2.Text = "Expand all"
        '
        'CollapsAllToolStripMenuItem2
        '
        Me.CollapsAllToolStripMenuItem2.Name = "CollapsAllToolStripMenuItem2"
        Me.CollapsAllToolStripMenuItem2.Size = New System.Drawing.Size(272, 22)
        Me.CollapsAllToolStripMenuItem2.Text = "Collaps all"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(269, 6)
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(272, 22)
        Me.SettingsToolStripMenuItem.Text = "Settings"
        '
        'cmMenuOnBlockView
        '
        Me.cmMenuOnBlockView.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RenameToolStripMenuItem, Me.DeleteSelectedToolStripMenuItem, Me.ToolStripMenuItem2, Me.MuteToolStripMenuItem, Me.ToolStripMenuItem6, Me.DuplicateSelectedToolStripMenuItem2, Me.ToolStripMenuItem3, Me.ToFrontToolStripMenuItem, Me.ToBackToolStripMenuItem, Me.ToolStripMenuItem4, Me.CombineToolStripMenuItem2, Me.ResolveCombineToolStripMenuItem, Me.ToolStripMenuItem5, Me.EditSceneToolStripMenuItem2, Me.EditScenePathToolStripMenuItem, Me.ToolStripMenuItem7, Me.AddDMXStreamToolStripMenuItem1, Me.AddWDSStreamToolStripMenuItem1, Me.ToolStripMenuItem8, Me.AddReleaseItemToolStripMenuItem1})
        Me.cmMenuOnBlockView.Name = "cmMenuOnBlockView"
        Me.cmMenuOnBlockView.Size = New System.Drawing.Size(171, 332)
        '
        'RenameToolStripMenuItem
        '
        Me.RenameToolStripMenuItem.Name = "RenameToolStripMenuItem"
        Me.RenameToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.RenameToolStripMenuItem.Text = "Rename"
        '
        'DeleteSelectedToolStripMenuItem
        '
        Me.DeleteSelectedToolStripMenuItem.Name = "DeleteSelectedToolStripMenuItem"
        Me.DeleteSelectedToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.DeleteSelectedToolStripMenuItem.Text = "Delete selected"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(167, 6)
        '
        'MuteToolStripMenuItem
        '
        Me.MuteToolStripMenuItem.Name = "MuteToolStripMenuItem"
        Me.MuteToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.MuteToolStripMenuItem.Text = "Mute"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(167, 6)
        '
        'DuplicateSelectedToolStripMenuItem2
        '
        Me.DuplicateSelectedToolStripMenuItem2.Name = "DuplicateSelectedToolStripMenuItem2"
        Me.DuplicateSelectedToolStripMenuItem2.Size = New System.Drawing.Size(170, 22)
        Me.DuplicateSelectedToolStripMenuItem2.Text = "Duplicate selected"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(167, 6)
        '
        'ToFrontToolStripMenuItem
        '
        Me.ToFrontToolStripMenuItem.Name = "ToFrontToolStripMenuItem"
        Me.ToFrontToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ToFrontToolStripMenuItem.Text = "to front"
        '
        'ToBackToolStripMenuItem
        '
        Me.ToBackToolStripMenuItem.Name = "ToBackToolStripMenuItem"
        Me.ToBackToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ToBackToolStripMenuItem.Text = "to back"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(167, 6)
        '
        'CombineToolStripMenuItem2
        '
        Me.CombineToolStripMenuItem2.Name = "CombineToolStripMenuItem2"
        Me.CombineToolStripMenuItem2.Size = New System.Drawing.Size(170, 22)
        Me.CombineToolStripMenuItem2.Text = "Combine"
        '
        'ResolveCombineToolStripMenuItem
        '
        Me.ResolveCombineToolStripMenuItem.Name = "ResolveCombineToolStripMenuItem"
        Me.ResolveCombineToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ResolveCombineToolStripMenuItem.Text = "Resolve Combine"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(167, 6)
        '
        'EditSceneToolStripMenuItem2
        '
        Me.EditSceneToolStripMenuItem2.Name = "EditSceneToolStripMenuItem2"
        Me.EditSceneToolStripMenuItem2.Size = New System.Drawing.Size(170, 22)
        Me.EditSceneToolStripMenuItem2.Text = "Edit Scene"
        '
        'EditScenePathToolStripMenuItem
        '
        Me.EditScenePathToolStripMenuItem.Name = "EditScenePathToolStripMenuItem"
        Me.EditScenePathToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.EditScenePathToolStripMenuItem.Text = "Edit Scene Path"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(167, 6)
        '
        'AddDMXStreamToolStripMenuItem1
        '
        Me.AddDMXStreamToolStripMenuItem1.Name = "AddDMXStreamToolStripMenuItem1"
        Me.AddDMXStreamToolStripMenuItem1.Size = New System.Drawing.Size(170, 22)
        Me.AddDMXStreamToolStripMenuItem1.Text = "Add DMX Stream"
        '
        'AddWDSStreamToolStripMenuItem1
        '
        Me.AddWDSStreamToolStripMenuItem1.Name = "AddWDSStreamToolStripMenuItem1"
        Me.AddWDSStreamToolStripMenuItem1.Size = New System.Drawing.Size(170, 22)
        Me.AddWDSStreamToolStripMenuItem1.Text = "Add WDS Stream"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(167, 6)
        '
        'AddReleaseItemToolStripMenuItem1
        '
        Me.AddReleaseItemToolStripMenuItem1.Name = "AddReleaseItemToolStripMenuItem1"
        Me.AddReleaseItemToolStripMenuItem1.Size = New System.Drawing.Size(170, 22)
        Me.AddReleaseItemToolStripMenuItem1.Text = "Add Release Event"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.BG1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TimeLine1, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(973, 620)
        Me.TableLayoutPanel1.TabIndex = 16
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.tsPlayControl, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.ToolStrip4, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 594)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(973, 26)
        Me.TableLayoutPanel2.TabIndex = 9
        '
        'TimeLine1
        '
        Me.TimeLine1.BlockViewBackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.TimeLine1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TimeLine1.Font = New System.Drawing.Font("Source Sans Pro", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TimeLine1.Font_Ruler = New System.Drawing.Font("Source Sans Pro", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TimeLine1.LeftLocator = CType(0, Double)
        Me.TimeLine1.Location = New System.Drawing.Point(3, 29)
        Me.TimeLine1.Name = "TimeLine1"
        Me.TimeLine1.Resolution = Globals.TimeCodeResolution.Sample_48000Hz_30fps_1980
        Me.TimeLine1.RightLocator = CType(0, Double)
        Me.TimeLine1.RulerViewBackColor = System.Drawing.SystemColors.ControlDark
        Me.TimeLine1.Size = New System.Drawing.Size(967, 562)
        Me.TimeLine1.TabIndex = 10
        Me.TimeLine1.Tag = "XC"
        Me.TimeLine1.TimeLeft = CType(0, Double)
        Me.TimeLine1.TimeWidth = CType(20, Double)
        Me.TimeLine1.TimeZoomFactor = 1!
        Me.TimeLine1.TrackViewBackColor = System.Drawing.SystemColors.ControlDark
        Me.TimeLine1.TrackZoomFactor = 1!
        '
        'CopyLocatorRangeToSongpositionToolStripMenuItem
        '
        Me.CopyLocatorRangeToSongpositionToolStripMenuItem.Name = "CopyLocatorRangeToSongpositionToolStripMenuItem"
        Me.CopyLocatorRangeToSongpositionToolStripMenuItem.Size = New System.Drawing.Size(268, 22)
        Me.CopyLocatorRangeToSongpositionToolStripMenuItem.Text = "Copy Locator Range to Songposition"
        '
        'frmScreen_SequencerTimeLine
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(973, 620)
        Me.CloseButtonVisible = True
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Name = "frmScreen_SequencerTimeLine"
        Me.Text = "Show Sequencer"
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        Me.tsPlayControl.ResumeLayout(False)
        Me.tsPlayControl.PerformLayout()
        Me.cmOnMarkerArea.ResumeLayout(False)
        Me.cmOnMarker.ResumeLayout(False)
        Me.cmLocators.ResumeLayout(False)
        Me.cmMenuOnTrackView.ResumeLayout(False)
        Me.cmMenuOnBlockView.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region

End Class
