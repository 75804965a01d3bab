Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents TranslatorStartApplicationScanToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TranslatorEditLanguagesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem28 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem27 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem29 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem30 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents WorldSpaceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StartVRToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StopVRToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VRPathSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FullscreenCameraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem31 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FullscreenSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BillboardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RecordOneFrameShowControlToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DMXChannelDebugToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ControlDebugSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StopControlToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StartControlToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowControllerDebugToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DMXChannelDebugToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowcontrolDebugToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem32 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImportPatchFromGlTFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveUnusedModesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PositionCameraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TrackerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MIDIMonitorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Show corresponding screen
    ''' </summary>
    Public Enum CurrentScreen
        ConstructionMode
        ControlOnly
        ShowMode
        AnimationMode
        HardwareMode
        BuilderMode
        ModelMode
        MaterialMode
    End Enum
    Friend WithEvents MeshToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CalculateSurfaceNormalsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CameraSelectorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblSelectioncount As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ConnectToRentelinAccountToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DXObjectsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
