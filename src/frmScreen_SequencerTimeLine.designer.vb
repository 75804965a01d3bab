Partial Class frmScreen_SequencerTimeLine
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    Friend WithEvents btnJumpStart As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSpoolLeft As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnJumpLeft As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnStop As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnPlay As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSpoolForward As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnJumpLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents tiRefreshView As System.Windows.Forms.Timer
    Friend WithEvents ToolStrip4 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnMergeSequence As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsPlayControl As System.Windows.Forms.ToolStrip
    Friend WithEvents TimeLine1 As Depence_2.TimeLineControl
    Friend WithEvents tiSpool As System.Windows.Forms.Timer
    Friend WithEvents BG1 As DControls.SNButtonGroup
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnRenderVideo As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmOnMarkerArea As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmOnMarker As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AddNewMarkerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RenameToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmLocators As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SetLeftLocatorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetRightLocatorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnSequenceSettings As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents chkSyncEnabled As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnLoop As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents chkLoopNone As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkLoopRegion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkLoopSequence As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnComputeState As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ComputeBpMBetweenLocatorsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
