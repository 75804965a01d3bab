Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AutoPatchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AutoConnectDependenciesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DisconnectDependenciesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TerrainSurfaceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TerrainPainterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TerrainPlaceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SplineToolToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DrawCircleSplineToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DrawRectangleSplineToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DrawStarSplineToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FormularSplineToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HotTrackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ArrangeObjectsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NetworkSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ApplicationSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RenderingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RenderSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RenderImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RentelinOnlineToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OnlineTutorialsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TechnicalSupportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseProjectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileAssetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewAssetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FixtureAssetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaterialAssetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModelAssetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenAssetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveAssetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsAssetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseAssetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CloseToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
End Class
