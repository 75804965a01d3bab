Partial Class frmScreen_SequencerTimeLine
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    Friend WithEvents btnSnapping As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmMenuOnTrackView As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents NewFolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewTrackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MasterTrackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnySceneTrackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewSceneTrackFromProgrammerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewFixtureTrackFromSelectedFixturesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AudioTrackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VideoTrackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SequenceTrackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ScriptTrackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MsgCueTrackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DMXStreamTrackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MultimediaStreamTrackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SpeedMasterTrackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IntensityMasterTrackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EditSceneToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditSceneFadePathToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem23 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DeleteToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem27 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GroupSelectedTracksToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupSelectedTracksInMasterTrackToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnchorSelectedTracksOnTopToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveAnchorFromSelectedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem25 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExtractParameterToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem26 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem24 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExpandAllToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CollapsAllToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmMenuOnBlockView As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents RenameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteSelectedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DuplicateSelectedToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
End Class
