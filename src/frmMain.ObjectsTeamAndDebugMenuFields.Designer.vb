Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents SphereToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CylinderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlaneToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DiscToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem23 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NurbsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SweepNurbsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExtrudeNurbsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoftNurbsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReflectionProbeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem24 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CameraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem25 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CreateEnvironmentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnTestHuman As System.Windows.Forms.ToolStripButton
    Friend WithEvents PatchingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AssetLibraryUpdateAvailableToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ChannelSettingsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents btnTestHumanMat As ToolStripButton
    Friend WithEvents ToolStripMenuItem26 As ToolStripSeparator
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
    Friend WithEvents lblCurrentChoreographer As ToolStripStatusLabel
    Friend WithEvents TeamToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LoginToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LogoutToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ManagerToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents VideoSourcesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DebugToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ImportMVRFileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CheckForUpdatesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FixtureDebugToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Cleanup3DResourcesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TestFormAnzeigenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SoftwareUpdateAvailableToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents pbModules As PictureBox
    Friend WithEvents ManagedMultipatchToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem14 As ToolStripSeparator
    Friend WithEvents DConnexionToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents TubeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FrontalTextureMapperToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FixtureProjectUpdateToolStripMenuItem As ToolStripMenuItem
End Class
