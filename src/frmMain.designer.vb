Imports System.Windows.Forms
Imports DControls
Imports WeifenLuo.WinFormsUI.Docking


Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'INFO: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim SplashScreenManager2 As DevExpress.XtraSplashScreen.SplashScreenManager = New DevExpress.XtraSplashScreen.SplashScreenManager(CType(Me, System.Windows.Forms.Form), GetType(SplashScreen1), True, True)
        Dim DockPanelSkin1 As WeifenLuo.WinFormsUI.Docking.DockPanelSkin = New WeifenLuo.WinFormsUI.Docking.DockPanelSkin()
        Dim AutoHideStripSkin1 As WeifenLuo.WinFormsUI.Docking.AutoHideStripSkin = New WeifenLuo.WinFormsUI.Docking.AutoHideStripSkin()
        Dim DockPanelGradient1 As WeifenLuo.WinFormsUI.Docking.DockPanelGradient = New WeifenLuo.WinFormsUI.Docking.DockPanelGradient()
        Dim TabGradient1 As WeifenLuo.WinFormsUI.Docking.TabGradient = New WeifenLuo.WinFormsUI.Docking.TabGradient()
        Dim DockPaneStripSkin1 As WeifenLuo.WinFormsUI.Docking.DockPaneStripSkin = New WeifenLuo.WinFormsUI.Docking.DockPaneStripSkin()
        Dim DockPaneStripGradient1 As WeifenLuo.WinFormsUI.Docking.DockPaneStripGradient = New WeifenLuo.WinFormsUI.Docking.DockPaneStripGradient()
        Dim TabGradient2 As WeifenLuo.WinFormsUI.Docking.TabGradient = New WeifenLuo.WinFormsUI.Docking.TabGradient()
        Dim DockPanelGradient2 As WeifenLuo.WinFormsUI.Docking.DockPanelGradient = New WeifenLuo.WinFormsUI.Docking.DockPanelGradient()
        Dim TabGradient3 As WeifenLuo.WinFormsUI.Docking.TabGradient = New WeifenLuo.WinFormsUI.Docking.TabGradient()
        Dim DockPaneStripToolWindowGradient1 As WeifenLuo.WinFormsUI.Docking.DockPaneStripToolWindowGradient = New WeifenLuo.WinFormsUI.Docking.DockPaneStripToolWindowGradient()
        Dim TabGradient4 As WeifenLuo.WinFormsUI.Docking.TabGradient = New WeifenLuo.WinFormsUI.Docking.TabGradient()
        Dim TabGradient5 As WeifenLuo.WinFormsUI.Docking.TabGradient = New WeifenLuo.WinFormsUI.Docking.TabGradient()
        Dim DockPanelGradient3 As WeifenLuo.WinFormsUI.Docking.DockPanelGradient = New WeifenLuo.WinFormsUI.Docking.DockPanelGradient()
        Dim TabGradient6 As WeifenLuo.WinFormsUI.Docking.TabGradient = New WeifenLuo.WinFormsUI.Docking.TabGradient()
        Dim TabGradient7 As WeifenLuo.WinFormsUI.Docking.TabGradient = New WeifenLuo.WinFormsUI.Docking.TabGradient()
        Dim LinedTabSelectorItem1 As DControls.LinedTabSelectorItem = New DControls.LinedTabSelectorItem()
        Dim LinedTabSelectorItem2 As DControls.LinedTabSelectorItem = New DControls.LinedTabSelectorItem()
        Dim LinedTabSelectorItem3 As DControls.LinedTabSelectorItem = New DControls.LinedTabSelectorItem()
        Dim LinedTabSelectorItem4 As DControls.LinedTabSelectorItem = New DControls.LinedTabSelectorItem()
        Dim ComponentResourceManager As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lblCurrentprojectName = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblFPS = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblCurrentChoreographer = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblSelectioncount = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.MainApplicationMenu = New DevExpress.XtraBars.Ribbon.ApplicationMenu(Me.components)
        Me.OpenShowPopup = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.WindowsDropDown = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.WorkspaceDropDown = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.PopupMenu2 = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.RibbonPageGroup3 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.FormAssistant1 = New DevExpress.XtraBars.FormAssistant()
        Me.FixtureBuilderMenu = New DevExpress.XtraBars.Ribbon.ApplicationMenu(Me.components)
        Me.GalleryDropDown2 = New DevExpress.XtraBars.Ribbon.GalleryDropDown(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewProjectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenProjectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseProjectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Import3DModelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImportMVRFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportPatchFromGrandMAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportPatchFromGlTFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImportDepence1ProjectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportRealizzer1ProjectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem26 = New System.Windows.Forms.ToolStripSeparator()
        Me.TeamToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoginToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LogoutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManagerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripSeparator()
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileAssetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewAssetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FixtureAssetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaterialAssetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModelAssetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenAssetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveAssetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsAssetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseAssetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripSeparator()
        Me.UploadCloseAssetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DiscardMyChangesAndCloseAssetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripSeparator()
        Me.GetMemoryUsageInfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CarllaonToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportSingleFixtureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PhotometricTestExportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripSeparator()
        Me.CloseToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UndoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RedoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DuplicateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.GroupSelectedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UngroupSelectedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.AutoPatchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutoConnectDependenciesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DisconnectDependenciesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FilterByTypeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripSeparator()
        Me.InverseOrderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OddToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EvenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripSeparator()
        Me.ClearSelectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MoveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RotateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScaleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WorldSpaceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.TerrainSurfaceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TerrainPainterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TerrainPlaceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.SplineToolToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DrawCircleSplineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DrawRectangleSplineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DrawStarSplineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FormularSplineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.HotTrackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FixtureHangToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FrontalTextureMapperToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ArrangeObjectsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripSeparator()
        Me.DConnexionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MIDIMonitorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MeshToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CalculateSurfaceNormalsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ObjectsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Import3DModelToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem22 = New System.Windows.Forms.ToolStripSeparator()
        Me.CubeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SphereToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CylinderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PlaneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DiscToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TubeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem23 = New System.Windows.Forms.ToolStripSeparator()
        Me.NurbsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SweepNurbsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExtrudeNurbsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoftNurbsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReflectionProbeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BillboardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem24 = New System.Windows.Forms.ToolStripSeparator()
        Me.CameraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CameraSelectorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PositionCameraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem25 = New System.Windows.Forms.ToolStripSeparator()
        Me.CreateEnvironmentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PatchingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManagedMultipatchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChannelSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem30 = New System.Windows.Forms.ToolStripSeparator()
        Me.FixtureProjectUpdateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RenderingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RenderSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripSeparator()
        Me.RenderImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NetworkSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ApplicationSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.VideoSourcesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TrackerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WindowsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FullscreenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FullscreenCameraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WorkspaceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetToDefaultToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveWorkspaceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem20 = New System.Windows.Forms.ToolStripSeparator()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RentelinOnlineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OnlineTutorialsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TechnicalSupportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.CheckForUpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ConnectToRentelinAccountToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AssetLibraryUpdateAvailableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SoftwareUpdateAvailableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DebugToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FixtureDebugToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DMXChannelDebugToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowcontrolDebugToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem32 = New System.Windows.Forms.ToolStripSeparator()
        Me.Cleanup3DResourcesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TestFormAnzeigenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveUnusedModesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem28 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem27 = New System.Windows.Forms.ToolStripSeparator()
        Me.TranslatorStartApplicationScanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TranslatorEditLanguagesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem29 = New System.Windows.Forms.ToolStripSeparator()
        Me.StartVRToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StopVRToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VRPathSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FullscreenSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DXObjectsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecordOneFrameShowControlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DMXChannelDebugToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ControlDebugSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StartControlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StopControlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem31 = New System.Windows.Forms.ToolStripSeparator()
        Me.ShowControllerDebugToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DockPanel1 = New WeifenLuo.WinFormsUI.Docking.DockPanel()
        Me.WorkSpaceSelector = New DControls.LinedTabSelector()
        Me.BarPanel_Main = New System.Windows.Forms.Panel()
        Me.BarPanel_FixBuilder = New System.Windows.Forms.Panel()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ImportMovingHead3DTemplateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportScanner3DTemplateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportSpot3DTemplateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnTestroom = New System.Windows.Forms.ToolStripDropDownButton()
        Me.NoTestroomToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IndoorTestroomToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OutdoorTestareaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnDisableDMX = New System.Windows.Forms.ToolStripButton()
        Me.btnLEDEditor = New System.Windows.Forms.ToolStripButton()
        Me.BarPanel_ModelBuilder = New System.Windows.Forms.Panel()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.btnTestHuman = New System.Windows.Forms.ToolStripButton()
        Me.BarPanel_MaterialBuilder = New System.Windows.Forms.Panel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnRoundCube = New System.Windows.Forms.ToolStripButton()
        Me.btnShaderBall = New System.Windows.Forms.ToolStripButton()
        Me.btnCube = New System.Windows.Forms.ToolStripButton()
        Me.btnSphere = New System.Windows.Forms.ToolStripButton()
        Me.btnPlane = New System.Windows.Forms.ToolStripButton()
        Me.btnTestHumanMat = New System.Windows.Forms.ToolStripButton()
        Me.pbModules = New System.Windows.Forms.PictureBox()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.MainApplicationMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OpenShowPopup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WindowsDropDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WorkspaceDropDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenu2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FixtureBuilderMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GalleryDropDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.BarPanel_Main.SuspendLayout()
        Me.BarPanel_FixBuilder.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.BarPanel_ModelBuilder.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.BarPanel_MaterialBuilder.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.pbModules, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Font = New System.Drawing.Font("Source Sans Pro", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblCurrentprojectName, Me.lblFPS, Me.ToolStripStatusLabel1, Me.lblCurrentChoreographer, Me.ToolStripStatusLabel2, Me.lblSelectioncount})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 624)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1546, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'lblCurrentprojectName
        '
        Me.lblCurrentprojectName.Name = "lblCurrentprojectName"
        Me.lblCurrentprojectName.Size = New System.Drawing.Size(94, 17)
        Me.lblCurrentprojectName.Text = "No Project Loaded."
        '
        'lblFPS
        '
        Me.lblFPS.Name = "lblFPS"
        Me.lblFPS.Size = New System.Drawing.Size(10, 17)
        Me.lblFPS.Text = "."
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(75, 17)
        Me.ToolStripStatusLabel1.Text = "| Current User :"
        '
        'lblCurrentChoreographer
        '
        Me.lblCurrentChoreographer.Name = "lblCurrentChoreographer"
        Me.lblCurrentChoreographer.Size = New System.Drawing.Size(31, 17)
        Me.lblCurrentChoreographer.Text = "None"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(88, 17)
        Me.ToolStripStatusLabel2.Text = "| Selection Count:"
        '
        'lblSelectioncount
        '
        Me.lblSelectioncount.Name = "lblSelectioncount"
        Me.lblSelectioncount.Size = New System.Drawing.Size(12, 17)
        Me.lblSelectioncount.Text = "0"
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'MainApplicationMenu
        '
        Me.MainApplicationMenu.Name = "MainApplicationMenu"
        '
        'OpenShowPopup
        '
        Me.OpenShowPopup.Name = "OpenShowPopup"
        '
        'WindowsDropDown
        '
        Me.WindowsDropDown.Name = "WindowsDropDown"
        '
        'WorkspaceDropDown
        '
        Me.WorkspaceDropDown.Name = "WorkspaceDropDown"
        '
        'PopupMenu2
        '
        Me.PopupMenu2.Name = "PopupMenu2"
        '
        'RibbonPageGroup3
        '
        Me.RibbonPageGroup3.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonPageGroup3.Name = "RibbonPageGroup3"
        Me.RibbonPageGroup3.Text = "Pivot"
        '
        'DefaultLookAndFeel1
        '
        Me.DefaultLookAndFeel1.EnableBonusSkins = True
        Me.DefaultLookAndFeel1.LookAndFeel.SkinName = "D2_Black"
        '
        'FixtureBuilderMenu
        '
        Me.FixtureBuilderMenu.Name = "FixtureBuilderMenu"
        '
        'GalleryDropDown2
        '
        Me.GalleryDropDown2.Manager = Nothing
        Me.GalleryDropDown2.Name = "GalleryDropDown2"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.FileAssetToolStripMenuItem, Me.EditToolStripMenuItem, Me.SelectionToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.ObjectsToolStripMenuItem, Me.PatchingToolStripMenuItem, Me.RenderingToolStripMenuItem, Me.SettingsToolStripMenuItem, Me.WindowsToolStripMenuItem, Me.HelpToolStripMenuItem, Me.UpdateToolStripMenuItem, Me.DebugToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(4, 1, 0, 1)
        Me.MenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.MenuStrip1.Size = New System.Drawing.Size(1546, 24)
        Me.MenuStrip1.TabIndex = 4
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewProjectToolStripMenuItem, Me.OpenProjectToolStripMenuItem, Me.ToolStripMenuItem9, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.CloseProjectToolStripMenuItem, Me.ToolStripMenuItem10, Me.ImportToolStripMenuItem, Me.ExportToolStripMenuItem, Me.ToolStripMenuItem26, Me.TeamToolStripMenuItem, Me.ToolStripMenuItem13, Me.CloseToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 22)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'NewProjectToolStripMenuItem
        '
        Me.NewProjectToolStripMenuItem.Image = Global.Depence_2.My.Resources.Icons.NewProject_16px
        Me.NewProjectToolStripMenuItem.Name = "NewProjectToolStripMenuItem"
        Me.NewProjectToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NewProjectToolStripMenuItem.Size = New System.Drawing.Size(303, 22)
        Me.NewProjectToolStripMenuItem.Text = "New Project..."
        '
        'OpenProjectToolStripMenuItem
        '
        Me.OpenProjectToolStripMenuItem.Image = Global.Depence_2.My.Resources.Icons.OpenProject_16px
        Me.OpenProjectToolStripMenuItem.Name = "OpenProjectToolStripMenuItem"
        Me.OpenProjectToolStripMenuItem.ShortcutKeys = CType((((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenProjectToolStripMenuItem.Size = New System.Drawing.Size(303, 22)
        Me.OpenProjectToolStripMenuItem.Text = "Open Project..."
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(300, 6)
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Image = Global.Depence_2.My.Resources.Icons.SaveProject_16px
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(303, 22)
        Me.SaveToolStripMenuItem.Text = "Save "
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Image = Global.Depence_2.My.Resources.Icons.SaveProject_16px1
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(303, 22)
        Me.SaveAsToolStripMenuItem.Text = "Save As..."
        '
        'CloseProjectToolStripMenuItem
        '
        Me.CloseProjectToolStripMenuItem.Name = "CloseProjectToolStripMenuItem"
        Me.CloseProjectToolStripMenuItem.Size = New System.Drawing.Size(303, 22)
        Me.CloseProjectToolStripMenuItem.Text = "Close Project"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(300, 6)
        '
        'ImportToolStripMenuItem
        '
        Me.ImportToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Import3DModelToolStripMenuItem, Me.ToolStripSeparator2, Me.ImportMVRFileToolStripMenuItem, Me.ImportPatchFromGrandMAToolStripMenuItem, Me.ImportPatchFromGlTFToolStripMenuItem, Me.ToolStripMenuItem12, Me.ImportDepence1ProjectToolStripMenuItem, Me.ImportRealizzer1ProjectToolStripMenuItem})
        Me.ImportToolStripMenuItem.Image = Global.Depence_2.My.Resources.Icons.Import3DModel_16px
        Me.ImportToolStripMenuItem.Name = "ImportToolStripMenuItem"
        Me.ImportToolStripMenuItem.Size = New System.Drawing.Size(303, 22)
        Me.ImportToolStripMenuItem.Text = "Import"
        '
        'Import3DModelToolStripMenuItem
        '
        Me.Import3DModelToolStripMenuItem.Name = "Import3DModelToolStripMenuItem"
        Me.Import3DModelToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.Import3DModelToolStripMenuItem.Text = "Import 3D Model..."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(222, 6)
        '
        'ImportMVRFileToolStripMenuItem
        '
        Me.ImportMVRFileToolStripMenuItem.Name = "ImportMVRFileToolStripMenuItem"
        Me.ImportMVRFileToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.ImportMVRFileToolStripMenuItem.Text = "Import MVR File..."
        '
        'ImportPatchFromGrandMAToolStripMenuItem
        '
        Me.ImportPatchFromGrandMAToolStripMenuItem.Name = "ImportPatchFromGrandMAToolStripMenuItem"
        Me.ImportPatchFromGrandMAToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.ImportPatchFromGrandMAToolStripMenuItem.Text = "Import Patch from grandMA"
        '
        'ImportPatchFromGlTFToolStripMenuItem
        '
        Me.ImportPatchFromGlTFToolStripMenuItem.Name = "ImportPatchFromGlTFToolStripMenuItem"
        Me.ImportPatchFromGlTFToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.ImportPatchFromGlTFToolStripMenuItem.Text = "Import Patch from glTF..."
        Me.ImportPatchFromGlTFToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(222, 6)
        '
        'ImportDepence1ProjectToolStripMenuItem
        '
        Me.ImportDepence1ProjectToolStripMenuItem.Name = "ImportDepence1ProjectToolStripMenuItem"
        Me.ImportDepence1ProjectToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.ImportDepence1ProjectToolStripMenuItem.Text = "Import Depence 1 Project"
        '
        'ImportRealizzer1ProjectToolStripMenuItem
        '
        Me.ImportRealizzer1ProjectToolStripMenuItem.Name = "ImportRealizzer1ProjectToolStripMenuItem"
        Me.ImportRealizzer1ProjectToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.ImportRealizzer1ProjectToolStripMenuItem.Text = "Import Realizzer 1 Project"
        '
        'ExportToolStripMenuItem
        '
        Me.ExportToolStripMenuItem.Name = "ExportToolStripMenuItem"
        Me.ExportToolStripMenuItem.Size = New System.Drawing.Size(303, 22)
        Me.ExportToolStripMenuItem.Text = "Export"
        Me.ExportToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem26
        '
        Me.ToolStripMenuItem26.Name = "ToolStripMenuItem26"
        Me.ToolStripMenuItem26.Size = New System.Drawing.Size(300, 6)
        '
        'TeamToolStripMenuItem
        '
        Me.TeamToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LoginToolStripMenuItem, Me.LogoutToolStripMenuItem, Me.ManagerToolStripMenuItem})
        Me.TeamToolStripMenuItem.Image = Global.Depence_2.My.Resources.Icons.AllUser
        Me.TeamToolStripMenuItem.Name = "TeamToolStripMenuItem"
        Me.TeamToolStripMenuItem.Size = New System.Drawing.Size(303, 22)
        Me.TeamToolStripMenuItem.Text = "Team"
        '
        'LoginToolStripMenuItem
        '
        Me.LoginToolStripMenuItem.Image = Global.Depence_2.My.Resources.Icons.SingleUser
        Me.LoginToolStripMenuItem.Name = "LoginToolStripMenuItem"
        Me.LoginToolStripMenuItem.Size = New System.Drawing.Size(121, 22)
        Me.LoginToolStripMenuItem.Text = "Login"
        '
        'LogoutToolStripMenuItem
        '
        Me.LogoutToolStripMenuItem.Name = "LogoutToolStripMenuItem"
        Me.LogoutToolStripMenuItem.Size = New System.Drawing.Size(121, 22)
        Me.LogoutToolStripMenuItem.Text = "Logout"
        '
        'ManagerToolStripMenuItem
        '
        Me.ManagerToolStripMenuItem.Name = "ManagerToolStripMenuItem"
        Me.ManagerToolStripMenuItem.Size = New System.Drawing.Size(121, 22)
        Me.ManagerToolStripMenuItem.Text = "Manager"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(300, 6)
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(303, 22)
        Me.CloseToolStripMenuItem.Text = MSG_EXIT_DEPENCE
        '
        'FileAssetToolStripMenuItem
        '
        Me.FileAssetToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewAssetToolStripMenuItem, Me.OpenAssetToolStripMenuItem, Me.ToolStripMenuItem15, Me.SaveAssetToolStripMenuItem, Me.SaveAsAssetToolStripMenuItem, Me.CloseAssetToolStripMenuItem, Me.ToolStripMenuItem16, Me.UploadCloseAssetToolStripMenuItem, Me.DiscardMyChangesAndCloseAssetToolStripMenuItem, Me.ToolStripMenuItem18, Me.GetMemoryUsageInfoToolStripMenuItem, Me.CarllaonToolStripMenuItem, Me.ToolStripMenuItem21, Me.CloseToolStripMenuItem1})
        Me.FileAssetToolStripMenuItem.Name = "FileAssetToolStripMenuItem"
        Me.FileAssetToolStripMenuItem.Size = New System.Drawing.Size(37, 22)
        Me.FileAssetToolStripMenuItem.Text = "File"
        '
        'NewAssetToolStripMenuItem
        '
        Me.NewAssetToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FixtureAssetToolStripMenuItem, Me.MaterialAssetToolStripMenuItem, Me.ModelAssetToolStripMenuItem})
        Me.NewAssetToolStripMenuItem.Image = Global.Depence_2.My.Resources.Icons.NewAsset_16px
        Me.NewAssetToolStripMenuItem.Name = "NewAssetToolStripMenuItem"
        Me.NewAssetToolStripMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.NewAssetToolStripMenuItem.Text = "New Asset"
        '
        'FixtureAssetToolStripMenuItem
        '
        Me.FixtureAssetToolStripMenuItem.Image = Global.Depence_2.My.Resources.Icons.NewAsset_16px1
        Me.FixtureAssetToolStripMenuItem.Name = "FixtureAssetToolStripMenuItem"
        Me.FixtureAssetToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.FixtureAssetToolStripMenuItem.Text = "Fixture Asset"
        '
        'MaterialAssetToolStripMenuItem
        '
        Me.MaterialAssetToolStripMenuItem.Image = Global.Depence_2.My.Resources.Icons.Material_16px
        Me.MaterialAssetToolStripMenuItem.Name = "MaterialAssetToolStripMenuItem"
        Me.MaterialAssetToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.MaterialAssetToolStripMenuItem.Text = "Material Asset"
        '
        'ModelAssetToolStripMenuItem
        '
        Me.ModelAssetToolStripMenuItem.Image = Global.Depence_2.My.Resources.Icons.ModelAsset_16px
        Me.ModelAssetToolStripMenuItem.Name = "ModelAssetToolStripMenuItem"
        Me.ModelAssetToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.ModelAssetToolStripMenuItem.Text = "Model Asset"
        '
        'OpenAssetToolStripMenuItem
        '
        Me.OpenAssetToolStripMenuItem.Image = Global.Depence_2.My.Resources.Icons.OpenAsset_16px
        Me.OpenAssetToolStripMenuItem.Name = "OpenAssetToolStripMenuItem"
        Me.OpenAssetToolStripMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.OpenAssetToolStripMenuItem.Text = "Open Asset..."
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(261, 6)
        '
        'SaveAssetToolStripMenuItem
        '
        Me.SaveAssetToolStripMenuItem.Image = Global.Depence_2.My.Resources.Icons.SaveAsset_16px
        Me.SaveAssetToolStripMenuItem.Name = "SaveAssetToolStripMenuItem"
        Me.SaveAssetToolStripMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.SaveAssetToolStripMenuItem.Text = "Save"
        '
        'SaveAsAssetToolStripMenuItem
        '
        Me.SaveAsAssetToolStripMenuItem.Image = Global.Depence_2.My.Resources.Icons.SaveAsAsset_16px
        Me.SaveAsAssetToolStripMenuItem.Name = "SaveAsAssetToolStripMenuItem"
        Me.SaveAsAssetToolStripMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.SaveAsAssetToolStripMenuItem.Text = "Save As..."
        '
        'CloseAssetToolStripMenuItem
        '
        Me.CloseAssetToolStripMenuItem.Name = "CloseAssetToolStripMenuItem"
        Me.CloseAssetToolStripMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.CloseAssetToolStripMenuItem.Text = "Close Asset"
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(261, 6)
        '
        'UploadCloseAssetToolStripMenuItem
        '
        Me.UploadCloseAssetToolStripMenuItem.Name = "UploadCloseAssetToolStripMenuItem"
        Me.UploadCloseAssetToolStripMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.UploadCloseAssetToolStripMenuItem.Text = "Upload && Close Asset"
        '
        'DiscardMyChangesAndCloseAssetToolStripMenuItem
        '
        Me.DiscardMyChangesAndCloseAssetToolStripMenuItem.Name = "DiscardMyChangesAndCloseAssetToolStripMenuItem"
        Me.DiscardMyChangesAndCloseAssetToolStripMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.DiscardMyChangesAndCloseAssetToolStripMenuItem.Text = "Discard my changes and close Asset"
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Size = New System.Drawing.Size(261, 6)
        '
        'GetMemoryUsageInfoToolStripMenuItem
        '
        Me.GetMemoryUsageInfoToolStripMenuItem.Name = "GetMemoryUsageInfoToolStripMenuItem"
        Me.GetMemoryUsageInfoToolStripMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.GetMemoryUsageInfoToolStripMenuItem.Text = "Get Memory Usage Info..."
        '
        'CarllaonToolStripMenuItem
        '
        Me.CarllaonToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImportSingleFixtureToolStripMenuItem, Me.PhotometricTestExportToolStripMenuItem})
        Me.CarllaonToolStripMenuItem.Name = "CarllaonToolStripMenuItem"
        Me.CarllaonToolStripMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.CarllaonToolStripMenuItem.Text = "Carallon"
        '
        'ImportSingleFixtureToolStripMenuItem
        '
        Me.ImportSingleFixtureToolStripMenuItem.Name = "ImportSingleFixtureToolStripMenuItem"
        Me.ImportSingleFixtureToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.ImportSingleFixtureToolStripMenuItem.Text = "Import Single Fixture..."
        '
        'PhotometricTestExportToolStripMenuItem
        '
        Me.PhotometricTestExportToolStripMenuItem.Name = "PhotometricTestExportToolStripMenuItem"
        Me.PhotometricTestExportToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.PhotometricTestExportToolStripMenuItem.Text = "Photometric Test Export"
        '
        'ToolStripMenuItem21
        '
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        Me.ToolStripMenuItem21.Size = New System.Drawing.Size(261, 6)
        '
        'CloseToolStripMenuItem1
        '
        Me.CloseToolStripMenuItem1.Name = "CloseToolStripMenuItem1"
        Me.CloseToolStripMenuItem1.Size = New System.Drawing.Size(264, 22)
        Me.CloseToolStripMenuItem1.Text = MSG_EXIT_DEPENCE
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UndoToolStripMenuItem, Me.RedoToolStripMenuItem, Me.ToolStripSeparator1, Me.DeleteToolStripMenuItem, Me.DuplicateToolStripMenuItem, Me.ToolStripMenuItem1, Me.GroupSelectedToolStripMenuItem, Me.UngroupSelectedToolStripMenuItem, Me.ToolStripMenuItem2, Me.AutoPatchToolStripMenuItem, Me.AutoConnectDependenciesToolStripMenuItem, Me.DisconnectDependenciesToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(39, 22)
        Me.EditToolStripMenuItem.Text = "Edit"
        '
        'UndoToolStripMenuItem
        '
        Me.UndoToolStripMenuItem.Image = Global.Depence_2.My.Resources.Icons.Undo_16px
        Me.UndoToolStripMenuItem.Name = "UndoToolStripMenuItem"
        Me.UndoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.UndoToolStripMenuItem.Size = New System.Drawing.Size(354, 22)
        Me.UndoToolStripMenuItem.Text = "Undo"
        '
        'RedoToolStripMenuItem
        '
        Me.RedoToolStripMenuItem.Image = Global.Depence_2.My.Resources.Icons.Redo_16px
        Me.RedoToolStripMenuItem.Name = "RedoToolStripMenuItem"
        Me.RedoToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.RedoToolStripMenuItem.Size = New System.Drawing.Size(354, 22)
        Me.RedoToolStripMenuItem.Text = "Redo"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(351, 6)
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Image = Global.Depence_2.My.Resources.Icons.Delete_16px
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Delete Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(354, 22)
        Me.DeleteToolStripMenuItem.Text = "Delete"
        '
        'DuplicateToolStripMenuItem
        '
        Me.DuplicateToolStripMenuItem.Image = Global.Depence_2.My.Resources.Icons.Duplicate_16px
        Me.DuplicateToolStripMenuItem.Name = "DuplicateToolStripMenuItem"
        Me.DuplicateToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.DuplicateToolStripMenuItem.Size = New System.Drawing.Size(354, 22)
        Me.DuplicateToolStripMenuItem.Text = "Duplicate..."
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(351, 6)
        '
        'GroupSelectedToolStripMenuItem
        '
        Me.GroupSelectedToolStripMenuItem.Image = Global.Depence_2.My.Resources.Icons.GroupObjects_16px
        Me.GroupSelectedToolStripMenuItem.Name = "GroupSelectedToolStripMenuItem"
        Me.GroupSelectedToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.GroupSelectedToolStripMenuItem.Size = New System.Drawing.Size(354, 22)
        Me.GroupSelectedToolStripMenuItem.Text = "Group selected"
        '
        'UngroupSelectedToolStripMenuItem
        '
        Me.UngroupSelectedToolStripMenuItem.Image = Global.Depence_2.My.Resources.Icons.UngroupObjects_16px
        Me.UngroupSelectedToolStripMenuItem.Name = "UngroupSelectedToolStripMenuItem"
        Me.UngroupSelectedToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.UngroupSelectedToolStripMenuItem.Size = New System.Drawing.Size(354, 22)
        Me.UngroupSelectedToolStripMenuItem.Text = "Ungroup selected"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(351, 6)
        '
        'AutoPatchToolStripMenuItem
        '
        Me.AutoPatchToolStripMenuItem.Name = "AutoPatchToolStripMenuItem"
        Me.AutoPatchToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.AutoPatchToolStripMenuItem.Size = New System.Drawing.Size(354, 22)
        Me.AutoPatchToolStripMenuItem.Text = "Auto-Patch"
        '
        'AutoConnectDependenciesToolStripMenuItem
        '
        Me.AutoConnectDependenciesToolStripMenuItem.Image = Global.Depence_2.My.Resources.Icons.AutoConnect1
        Me.AutoConnectDependenciesToolStripMenuItem.Name = "AutoConnectDependenciesToolStripMenuItem"
        Me.AutoConnectDependenciesToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.AutoConnectDependenciesToolStripMenuItem.Size = New System.Drawing.Size(354, 22)
        Me.AutoConnectDependenciesToolStripMenuItem.Text = "Auto-Connect Dependencies"
        '
        'DisconnectDependenciesToolStripMenuItem
        '
        Me.DisconnectDependenciesToolStripMenuItem.Image = Global.Depence_2.My.Resources.Icons.Disconnect1
        Me.DisconnectDependenciesToolStripMenuItem.Name = "DisconnectDependenciesToolStripMenuItem"
        Me.DisconnectDependenciesToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.DisconnectDependenciesToolStripMenuItem.Size = New System.Drawing.Size(354, 22)
        Me.DisconnectDependenciesToolStripMenuItem.Text = "Disconnect Dependencies"
        '
        'SelectionToolStripMenuItem
        '
        Me.SelectionToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FilterByTypeToolStripMenuItem, Me.ToolStripMenuItem17, Me.InverseOrderToolStripMenuItem, Me.OddToolStripMenuItem, Me.EvenToolStripMenuItem, Me.ToolStripMenuItem19, Me.ClearSelectionToolStripMenuItem})
        Me.SelectionToolStripMenuItem.Name = "SelectionToolStripMenuItem"
        Me.SelectionToolStripMenuItem.Size = New System.Drawing.Size(67, 22)
        Me.SelectionToolStripMenuItem.Text = "Selection"
        '
        'FilterByTypeToolStripMenuItem
        '
        Me.FilterByTypeToolStripMenuItem.Image = Global.Depence_2.My.Resources.Icons.Filter_16px
        Me.FilterByTypeToolStripMenuItem.Name = "FilterByTypeToolStripMenuItem"
        Me.FilterByTypeToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.FilterByTypeToolStripMenuItem.Text = "Filter by Type"
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(149, 6)
        '
        'InverseOrderToolStripMenuItem
        '
        Me.InverseOrderToolStripMenuItem.Image = Global.Depence_2.My.Resources.Icons.Invert
        Me.InverseOrderToolStripMenuItem.Name = "InverseOrderToolStripMenuItem"
        Me.InverseOrderToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.InverseOrderToolStripMenuItem.Text = "Inverse Order"
        '
        'OddToolStripMenuItem
        '
        Me.OddToolStripMenuItem.Image = Global.Depence_2.My.Resources.Icons.OddSelect
        Me.OddToolStripMenuItem.Name = "OddToolStripMenuItem"
        Me.OddToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.OddToolStripMenuItem.Text = "Odd"
        '
        'EvenToolStripMenuItem
        '
        Me.EvenToolStripMenuItem.Image = Global.Depence_2.My.Resources.Icons.EvenSelect
        Me.EvenToolStripMenuItem.Name = "EvenToolStripMenuItem"
        Me.EvenToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.EvenToolStripMenuItem.Text = "Even"
        '
        'ToolStripMenuItem19
        '
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        Me.ToolStripMenuItem19.Size = New System.Drawing.Size(149, 6)
        '
        'ClearSelectionToolStripMenuItem
        '
        Me.ClearSelectionToolStripMenuItem.Name = "ClearSelectionToolStripMenuItem"
        Me.ClearSelectionToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ClearSelectionToolStripMenuItem.Text = "Clear Selection"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MoveToolStripMenuItem, Me.RotateToolStripMenuItem, Me.ScaleToolStripMenuItem, Me.WorldSpaceToolStripMenuItem, Me.ToolStripMenuItem3, Me.TerrainSurfaceToolStripMenuItem, Me.TerrainPainterToolStripMenuItem, Me.TerrainPlaceToolStripMenuItem, Me.ToolStripMenuItem4, Me.SplineToolToolStripMenuItem, Me.DrawCircleSplineToolStripMenuItem, Me.DrawRectangleSplineToolStripMenuItem, Me.DrawStarSplineToolStripMenuItem, Me.FormularSplineToolStripMenuItem, Me.ToolStripMenuItem5, Me.HotTrackToolStripMenuItem, Me.FixtureHangToolStripMenuItem, Me.FrontalTextureMapperToolStripMenuItem, Me.ToolStripMenuItem6, Me.ArrangeObjectsToolStripMenuItem, Me.ToolStripMenuItem14, Me.DConnexionToolStripMenuItem, Me.MIDIMonitorToolStripMenuItem, Me.MeshToolsToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(46, 22)
        Me.ToolsToolStripMenuItem.Text = "Tools"
        '
        'MoveToolStripMenuItem
        '
        Me.MoveToolStripMenuItem.Image = Global.Depence_2.My.Resources.Icons.MoveMode_16px
        Me.MoveToolStripMenuItem.Name = "MoveToolStripMenuItem"
        Me.MoveToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.MoveToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.MoveToolStripMenuItem.Tag = "0"
        Me.MoveToolStripMenuItem.Text = "Move"
        '
        'RotateToolStripMenuItem
        '
        Me.RotateToolStripMenuItem.Image = Global.Depence_2.My.Resources.Icons.Rotate_16px
        Me.RotateToolStripMenuItem.Name = "RotateToolStripMenuItem"
        Me.RotateToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.RotateToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.RotateToolStripMenuItem.Tag = "1"
        Me.RotateToolStripMenuItem.Text = "Rotate"
        '
        'ScaleToolStripMenuItem
        '
        Me.ScaleToolStripMenuItem.Image = Global.Depence_2.My.Resources.Icons.Scale_16px
        Me.ScaleToolStripMenuItem.Name = "ScaleToolStripMenuItem"
        Me.ScaleToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.ScaleToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.ScaleToolStripMenuItem.Tag = "2"
        Me.ScaleToolStripMenuItem.Text = "Scale"
        '
        'WorldSpaceToolStripMenuItem
        '
        Me.WorldSpaceToolStripMenuItem.CheckOnClick = True
        Me.WorldSpaceToolStripMenuItem.Image = Global.Depence_2.My.Resources.Icons.WorldSpace_16px
        Me.WorldSpaceToolStripMenuItem.Name = "WorldSpaceToolStripMenuItem"
        Me.WorldSpaceToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.WorldSpaceToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.WorldSpaceToolStripMenuItem.Tag = "-1"
        Me.WorldSpaceToolStripMenuItem.Text = "World Space"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(193, 6)
        '
        'TerrainSurfaceToolStripMenuItem
        '
        Me.TerrainSurfaceToolStripMenuItem.Image = Global.Depence_2.My.Resources.Icons.TerrainSurfaceTool_16px
        Me.TerrainSurfaceToolStripMenuItem.Name = "TerrainSurfaceToolStripMenuItem"
        Me.TerrainSurfaceToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.TerrainSurfaceToolStripMenuItem.Tag = "3"
        Me.TerrainSurfaceToolStripMenuItem.Text = "Terrain Surface"
        '
        'TerrainPainterToolStripMenuItem
        '
        Me.TerrainPainterToolStripMenuItem.Image = Global.Depence_2.My.Resources.Icons.TerrainSurfacePainterTool_16px
        Me.TerrainPainterToolStripMenuItem.Name = "TerrainPainterToolStripMenuItem"
        Me.TerrainPainterToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.TerrainPainterToolStripMenuItem.Tag = "4"
        Me.TerrainPainterToolStripMenuItem.Text = "Terrain Painter"
        '
        'TerrainPlaceToolStripMenuItem
        '
        Me.TerrainPlaceToolStripMenuItem.Image = Global.Depence_2.My.Resources.Icons.TerrainPlaceTool_16px
        Me.TerrainPlaceToolStripMenuItem.Name = "TerrainPlaceToolStripMenuItem"
        Me.TerrainPlaceToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.TerrainPlaceToolStripMenuItem.Tag = "5"
        Me.TerrainPlaceToolStripMenuItem.Text = "Terrain Place"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(193, 6)
        '
        'SplineToolToolStripMenuItem
        '
        Me.SplineToolToolStripMenuItem.Image = Global.Depence_2.My.Resources.Icons.Spline_16px
        Me.SplineToolToolStripMenuItem.Name = "SplineToolToolStripMenuItem"
        Me.SplineToolToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.SplineToolToolStripMenuItem.Tag = "6"
        Me.SplineToolToolStripMenuItem.Text = "Spline Tool"
        '
        'DrawCircleSplineToolStripMenuItem
        '
        Me.DrawCircleSplineToolStripMenuItem.Image = Global.Depence_2.My.Resources.Icons.SplineCircle_16px
        Me.DrawCircleSplineToolStripMenuItem.Name = "DrawCircleSplineToolStripMenuItem"
        Me.DrawCircleSplineToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.DrawCircleSplineToolStripMenuItem.Tag = "7"
        Me.DrawCircleSplineToolStripMenuItem.Text = "Draw Circle Spline"
        '
        'DrawRectangleSplineToolStripMenuItem
        '
        Me.DrawRectangleSplineToolStripMenuItem.Image = Global.Depence_2.My.Resources.Icons.RectangleSpline_16px
        Me.DrawRectangleSplineToolStripMenuItem.Name = "DrawRectangleSplineToolStripMenuItem"
        Me.DrawRectangleSplineToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.DrawRectangleSplineToolStripMenuItem.Tag = "8"
        Me.DrawRectangleSplineToolStripMenuItem.Text = "Draw Rectangle Spline"
        '
        'DrawStarSplineToolStripMenuItem
        '
        Me.DrawStarSplineToolStripMenuItem.Image = Global.Depence_2.My.Resources.Icons.Star_16px
        Me.DrawStarSplineToolStripMenuItem.Name = "DrawStarSplineToolStripMenuItem"
        Me.DrawStarSplineToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.DrawStarSplineToolStripMenuItem.Tag = "9"
        Me.DrawStarSplineToolStripMenuItem.Text = "Draw Star Spline"
        '
        'FormularSplineToolStripMenuItem
        '
        Me.FormularSplineToolStripMenuItem.Image = Global.Depence_2.My.Resources.Icons.FormulaSpline_16px
        Me.FormularSplineToolStripMenuItem.Name = "FormularSplineToolStripMenuItem"
        Me.FormularSplineToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.FormularSplineToolStripMenuItem.Tag = "10"
        Me.FormularSplineToolStripMenuItem.Text = "Formular Spline"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(193, 6)
        '
        'HotTrackToolStripMenuItem
        '
        Me.HotTrackToolStripMenuItem.Image = Global.Depence_2.My.Resources.Icons.Lighting_Setttings_16px
        Me.HotTrackToolStripMenuItem.Name = "HotTrackToolStripMenuItem"
        Me.HotTrackToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.HotTrackToolStripMenuItem.Tag = "11"
        Me.HotTrackToolStripMenuItem.Text = "HotTrack"
        '
        'FixtureHangToolStripMenuItem
        '
        Me.FixtureHangToolStripMenuItem.Image = Global.Depence_2.My.Resources.Icons.FixtureHangTool_64px
        Me.FixtureHangToolStripMenuItem.Name = "FixtureHangToolStripMenuItem"
        Me.FixtureHangToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.FixtureHangToolStripMenuItem.Tag = "13"
        Me.FixtureHangToolStripMenuItem.Text = "Fixture Hang"
        '
        'FrontalTextureMapperToolStripMenuItem
        '
        Me.FrontalTextureMapperToolStripMenuItem.Image = Global.Depence_2.My.Resources.Icons.FrontalMapper_16px
        Me.FrontalTextureMapperToolStripMenuItem.Name = "FrontalTextureMapperToolStripMenuItem"
        Me.FrontalTextureMapperToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.FrontalTextureMapperToolStripMenuItem.Tag = "14"
        Me.FrontalTextureMapperToolStripMenuItem.Text = "Frontal Texture Mapper"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(193, 6)
        '
        'ArrangeObjectsToolStripMenuItem
        '
        Me.ArrangeObjectsToolStripMenuItem.Image = Global.Depence_2.My.Resources.Icons.Arrange_16px
        Me.ArrangeObjectsToolStripMenuItem.Name = "ArrangeObjectsToolStripMenuItem"
        Me.ArrangeObjectsToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.ArrangeObjectsToolStripMenuItem.Tag = "-1"
        Me.ArrangeObjectsToolStripMenuItem.Text = "Arrange Objects"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(193, 6)
        '
        'DConnexionToolStripMenuItem
        '
        Me.DConnexionToolStripMenuItem.Image = Global.Depence_2.My.Resources.Icons._3Dconnexion
        Me.DConnexionToolStripMenuItem.Name = "DConnexionToolStripMenuItem"
        Me.DConnexionToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.DConnexionToolStripMenuItem.Tag = "-1"
        Me.DConnexionToolStripMenuItem.Text = "3Dconnexion"
        '
        'MIDIMonitorToolStripMenuItem
        '
        Me.MIDIMonitorToolStripMenuItem.Name = "MIDIMonitorToolStripMenuItem"
        Me.MIDIMonitorToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.MIDIMonitorToolStripMenuItem.Tag = "-1"
        Me.MIDIMonitorToolStripMenuItem.Text = "MIDI Monitor"
        '
        'MeshToolsToolStripMenuItem
        '
        Me.MeshToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CalculateSurfaceNormalsToolStripMenuItem})
        Me.MeshToolsToolStripMenuItem.Name = "MeshToolsToolStripMenuItem"
        Me.MeshToolsToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.MeshToolsToolStripMenuItem.Tag = "-1"
        Me.MeshToolsToolStripMenuItem.Text = "Mesh tools"
        '
        'CalculateSurfaceNormalsToolStripMenuItem
        '
        Me.CalculateSurfaceNormalsToolStripMenuItem.Name = "CalculateSurfaceNormalsToolStripMenuItem"
        Me.CalculateSurfaceNormalsToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.CalculateSurfaceNormalsToolStripMenuItem.Text = "Calculate Surface Normals"
        '
        'ObjectsToolStripMenuItem
        '
        Me.ObjectsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Import3DModelToolStripMenuItem1, Me.ToolStripMenuItem22, Me.CubeToolStripMenuItem, Me.SphereToolStripMenuItem, Me.CylinderToolStripMenuItem, Me.PlaneToolStripMenuItem, Me.DiscToolStripMenuItem, Me.TubeToolStripMenuItem, Me.ToolStripMenuItem23, Me.NurbsToolStripMenuItem, Me.ReflectionProbeToolStripMenuItem, Me.BillboardToolStripMenuItem, Me.ToolStripMenuItem24, Me.CameraToolStripMenuItem, Me.CameraSelectorToolStripMenuItem, Me.PositionCameraToolStripMenuItem, Me.ToolStripMenuItem25, Me.CreateEnvironmentToolStripMenuItem})
        Me.ObjectsToolStripMenuItem.Name = "ObjectsToolStripMenuItem"
        Me.ObjectsToolStripMenuItem.Size = New System.Drawing.Size(59, 22)
        Me.ObjectsToolStripMenuItem.Text = "Objects"
        '
        'Import3DModelToolStripMenuItem1
        '
        Me.Import3DModelToolStripMenuItem1.Image = Global.Depence_2.My.Resources.Icons.Obj_3DModel_16px
        Me.Import3DModelToolStripMenuItem1.Name = "Import3DModelToolStripMenuItem1"
        Me.Import3DModelToolStripMenuItem1.Size = New System.Drawing.Size(179, 22)
        Me.Import3DModelToolStripMenuItem1.Text = "Import 3D-Model..."
        '
        'ToolStripMenuItem22
        '
        Me.ToolStripMenuItem22.Name = "ToolStripMenuItem22"
        Me.ToolStripMenuItem22.Size = New System.Drawing.Size(176, 6)
        '
        'CubeToolStripMenuItem
        '
        Me.CubeToolStripMenuItem.Image = Global.Depence_2.My.Resources.Icons.Cube
        Me.CubeToolStripMenuItem.Name = "CubeToolStripMenuItem"
        Me.CubeToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.CubeToolStripMenuItem.Text = "Cube"
        '
        'SphereToolStripMenuItem
        '
        Me.SphereToolStripMenuItem.Image = Global.Depence_2.My.Resources.Icons.Sphere
        Me.SphereToolStripMenuItem.Name = "SphereToolStripMenuItem"
        Me.SphereToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.SphereToolStripMenuItem.Text = "Sphere"
        '
        'CylinderToolStripMenuItem
        '
        Me.CylinderToolStripMenuItem.Image = Global.Depence_2.My.Resources.Icons.Cylinder
        Me.CylinderToolStripMenuItem.Name = "CylinderToolStripMenuItem"
        Me.CylinderToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.CylinderToolStripMenuItem.Text = "Cylinder"
        '
        'PlaneToolStripMenuItem
        '
        Me.PlaneToolStripMenuItem.Image = Global.Depence_2.My.Resources.Icons.Plane
        Me.PlaneToolStripMenuItem.Name = "PlaneToolStripMenuItem"
        Me.PlaneToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.PlaneToolStripMenuItem.Text = "Plane"
        '
        'DiscToolStripMenuItem
        '
        Me.DiscToolStripMenuItem.Image = Global.Depence_2.My.Resources.Icons.Disc
        Me.DiscToolStripMenuItem.Name = "DiscToolStripMenuItem"
        Me.DiscToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.DiscToolStripMenuItem.Text = "Disc"
        '
        'TubeToolStripMenuItem
        '
        Me.TubeToolStripMenuItem.Image = Global.Depence_2.My.Resources.Icons.Tube
        Me.TubeToolStripMenuItem.Name = "TubeToolStripMenuItem"
        Me.TubeToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.TubeToolStripMenuItem.Text = "Tube"
        '
        'ToolStripMenuItem23
        '
        Me.ToolStripMenuItem23.Name = "ToolStripMenuItem23"
        Me.ToolStripMenuItem23.Size = New System.Drawing.Size(176, 6)
        '
        'NurbsToolStripMenuItem
        '
        Me.NurbsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SweepNurbsToolStripMenuItem, Me.ExtrudeNurbsToolStripMenuItem, Me.LoftNurbsToolStripMenuItem})
        Me.NurbsToolStripMenuItem.Name = "NurbsToolStripMenuItem"
        Me.NurbsToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.NurbsToolStripMenuItem.Text = "Nurbs"
        '
        'SweepNurbsToolStripMenuItem
        '
        Me.SweepNurbsToolStripMenuItem.Name = "SweepNurbsToolStripMenuItem"
        Me.SweepNurbsToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.SweepNurbsToolStripMenuItem.Text = "Sweep Nurbs"
        '
        'ExtrudeNurbsToolStripMenuItem
        '
        Me.ExtrudeNurbsToolStripMenuItem.Name = "ExtrudeNurbsToolStripMenuItem"
        Me.ExtrudeNurbsToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.ExtrudeNurbsToolStripMenuItem.Text = "Extrude Nurbs"
        '
        'LoftNurbsToolStripMenuItem
        '
        Me.LoftNurbsToolStripMenuItem.Name = "LoftNurbsToolStripMenuItem"
        Me.LoftNurbsToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.LoftNurbsToolStripMenuItem.Text = "Loft Nurbs"
        '
        'ReflectionProbeToolStripMenuItem
        '
        Me.ReflectionProbeToolStripMenuItem.Name = "ReflectionProbeToolStripMenuItem"
        Me.ReflectionProbeToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.ReflectionProbeToolStripMenuItem.Text = "Reflection Probe"
        '
        'BillboardToolStripMenuItem
        '
        Me.BillboardToolStripMenuItem.Image = Global.Depence_2.My.Resources.Icons.Obj_Billboard_16px
        Me.BillboardToolStripMenuItem.Name = "BillboardToolStripMenuItem"
        Me.BillboardToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.BillboardToolStripMenuItem.Text = "Billboard"
        '
        'ToolStripMenuItem24
        '
        Me.ToolStripMenuItem24.Name = "ToolStripMenuItem24"
        Me.ToolStripMenuItem24.Size = New System.Drawing.Size(176, 6)
        '
        'CameraToolStripMenuItem
        '
        Me.CameraToolStripMenuItem.Image = Global.Depence_2.My.Resources.Icons.Obj_Camera_16px
        Me.CameraToolStripMenuItem.Name = "CameraToolStripMenuItem"
        Me.CameraToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.CameraToolStripMenuItem.Text = "Camera"
        '
        'CameraSelectorToolStripMenuItem
        '
        Me.CameraSelectorToolStripMenuItem.Image = Global.Depence_2.My.Resources.Icons.Obj_Stage_16px
        Me.CameraSelectorToolStripMenuItem.Name = "CameraSelectorToolStripMenuItem"
        Me.CameraSelectorToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.CameraSelectorToolStripMenuItem.Text = "Camera Selector"
        '
        'PositionCameraToolStripMenuItem
        '
        Me.PositionCameraToolStripMenuItem.Name = "PositionCameraToolStripMenuItem"
        Me.PositionCameraToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.PositionCameraToolStripMenuItem.Text = "Tracked Camera"
        '
        'ToolStripMenuItem25
        '
        Me.ToolStripMenuItem25.Name = "ToolStripMenuItem25"
        Me.ToolStripMenuItem25.Size = New System.Drawing.Size(176, 6)
        '
        'CreateEnvironmentToolStripMenuItem
        '
        Me.CreateEnvironmentToolStripMenuItem.Image = Global.Depence_2.My.Resources.Icons.Obj_Atmosphere_16px
        Me.CreateEnvironmentToolStripMenuItem.Name = "CreateEnvironmentToolStripMenuItem"
        Me.CreateEnvironmentToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.CreateEnvironmentToolStripMenuItem.Text = "Create Environment"
        '
        'PatchingToolStripMenuItem
        '
        Me.PatchingToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ManagedMultipatchToolStripMenuItem, Me.ChannelSettingsToolStripMenuItem, Me.ToolStripMenuItem30, Me.FixtureProjectUpdateToolStripMenuItem})
        Me.PatchingToolStripMenuItem.Name = "PatchingToolStripMenuItem"
        Me.PatchingToolStripMenuItem.Size = New System.Drawing.Size(66, 22)
        Me.PatchingToolStripMenuItem.Text = "Patching"
        '
        'ManagedMultipatchToolStripMenuItem
        '
        Me.ManagedMultipatchToolStripMenuItem.Name = "ManagedMultipatchToolStripMenuItem"
        Me.ManagedMultipatchToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.ManagedMultipatchToolStripMenuItem.Text = "Managed Multipatch"
        '
        'ChannelSettingsToolStripMenuItem
        '
        Me.ChannelSettingsToolStripMenuItem.Name = "ChannelSettingsToolStripMenuItem"
        Me.ChannelSettingsToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.ChannelSettingsToolStripMenuItem.Text = "Channel Settings"
        '
        'ToolStripMenuItem30
        '
        Me.ToolStripMenuItem30.Name = "ToolStripMenuItem30"
        Me.ToolStripMenuItem30.Size = New System.Drawing.Size(206, 6)
        '
        'FixtureProjectUpdateToolStripMenuItem
        '
        Me.FixtureProjectUpdateToolStripMenuItem.Name = "FixtureProjectUpdateToolStripMenuItem"
        Me.FixtureProjectUpdateToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.FixtureProjectUpdateToolStripMenuItem.Text = "Update Fixtures in Project"
        '
        'RenderingToolStripMenuItem
        '
        Me.RenderingToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RenderSettingsToolStripMenuItem, Me.ToolStripMenuItem11, Me.RenderImageToolStripMenuItem})
        Me.RenderingToolStripMenuItem.Name = "RenderingToolStripMenuItem"
        Me.RenderingToolStripMenuItem.Size = New System.Drawing.Size(73, 22)
        Me.RenderingToolStripMenuItem.Text = "Rendering"
        '
        'RenderSettingsToolStripMenuItem
        '
        Me.RenderSettingsToolStripMenuItem.Name = "RenderSettingsToolStripMenuItem"
        Me.RenderSettingsToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.RenderSettingsToolStripMenuItem.Text = "Render Settings"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(153, 6)
        '
        'RenderImageToolStripMenuItem
        '
        Me.RenderImageToolStripMenuItem.Name = "RenderImageToolStripMenuItem"
        Me.RenderImageToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.RenderImageToolStripMenuItem.Text = "Render Image..."
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NetworkSettingsToolStripMenuItem, Me.ApplicationSettingsToolStripMenuItem, Me.ToolStripMenuItem7, Me.VideoSourcesToolStripMenuItem, Me.TrackerToolStripMenuItem})
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(61, 22)
        Me.SettingsToolStripMenuItem.Text = "Settings"
        '
        'NetworkSettingsToolStripMenuItem
        '
        Me.NetworkSettingsToolStripMenuItem.Name = "NetworkSettingsToolStripMenuItem"
        Me.NetworkSettingsToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.NetworkSettingsToolStripMenuItem.Text = "Network Settings..."
        '
        'ApplicationSettingsToolStripMenuItem
        '
        Me.ApplicationSettingsToolStripMenuItem.Name = "ApplicationSettingsToolStripMenuItem"
        Me.ApplicationSettingsToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.ApplicationSettingsToolStripMenuItem.Text = "Application Settings..."
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(186, 6)
        '
        'VideoSourcesToolStripMenuItem
        '
        Me.VideoSourcesToolStripMenuItem.Name = "VideoSourcesToolStripMenuItem"
        Me.VideoSourcesToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.VideoSourcesToolStripMenuItem.Text = "Video Sources..."
        '
        'TrackerToolStripMenuItem
        '
        Me.TrackerToolStripMenuItem.Name = "TrackerToolStripMenuItem"
        Me.TrackerToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.TrackerToolStripMenuItem.Text = "Tracker..."
        '
        'WindowsToolStripMenuItem
        '
        Me.WindowsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FullscreenToolStripMenuItem, Me.FullscreenCameraToolStripMenuItem, Me.WorkspaceToolStripMenuItem, Me.ToolStripMenuItem20})
        Me.WindowsToolStripMenuItem.Name = "WindowsToolStripMenuItem"
        Me.WindowsToolStripMenuItem.Size = New System.Drawing.Size(68, 22)
        Me.WindowsToolStripMenuItem.Text = "Windows"
        '
        'FullscreenToolStripMenuItem
        '
        Me.FullscreenToolStripMenuItem.Name = "FullscreenToolStripMenuItem"
        Me.FullscreenToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.FullscreenToolStripMenuItem.Text = "Fullscreen"
        '
        'FullscreenCameraToolStripMenuItem
        '
        Me.FullscreenCameraToolStripMenuItem.Name = "FullscreenCameraToolStripMenuItem"
        Me.FullscreenCameraToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.FullscreenCameraToolStripMenuItem.Text = "Fullscreen Camera"
        '
        'WorkspaceToolStripMenuItem
        '
        Me.WorkspaceToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ResetToDefaultToolStripMenuItem, Me.SaveWorkspaceToolStripMenuItem})
        Me.WorkspaceToolStripMenuItem.Name = "WorkspaceToolStripMenuItem"
        Me.WorkspaceToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.WorkspaceToolStripMenuItem.Text = "Workspace"
        '
        'ResetToDefaultToolStripMenuItem
        '
        Me.ResetToDefaultToolStripMenuItem.Name = "ResetToDefaultToolStripMenuItem"
        Me.ResetToDefaultToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.ResetToDefaultToolStripMenuItem.Text = "Reset to default"
        '
        'SaveWorkspaceToolStripMenuItem
        '
        Me.SaveWorkspaceToolStripMenuItem.Name = "SaveWorkspaceToolStripMenuItem"
        Me.SaveWorkspaceToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.SaveWorkspaceToolStripMenuItem.Text = "Save Workspace"
        '
        'ToolStripMenuItem20
        '
        Me.ToolStripMenuItem20.Name = "ToolStripMenuItem20"
        Me.ToolStripMenuItem20.Size = New System.Drawing.Size(168, 6)
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RentelinOnlineToolStripMenuItem, Me.OnlineTutorialsToolStripMenuItem, Me.TechnicalSupportToolStripMenuItem, Me.HelpToolStripMenuItem1, Me.ToolStripMenuItem8, Me.CheckForUpdatesToolStripMenuItem, Me.AboutToolStripMenuItem, Me.ToolStripSeparator3, Me.ConnectToRentelinAccountToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 22)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'RentelinOnlineToolStripMenuItem
        '
        Me.RentelinOnlineToolStripMenuItem.Name = "RentelinOnlineToolStripMenuItem"
        Me.RentelinOnlineToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.RentelinOnlineToolStripMenuItem.Text = "Rentelin Online"
        '
        'OnlineTutorialsToolStripMenuItem
        '
        Me.OnlineTutorialsToolStripMenuItem.Name = "OnlineTutorialsToolStripMenuItem"
        Me.OnlineTutorialsToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.OnlineTutorialsToolStripMenuItem.Text = "Online Tutorials"
        '
        'TechnicalSupportToolStripMenuItem
        '
        Me.TechnicalSupportToolStripMenuItem.Name = "TechnicalSupportToolStripMenuItem"
        Me.TechnicalSupportToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.TechnicalSupportToolStripMenuItem.Text = "Technical Support"
        '
        'HelpToolStripMenuItem1
        '
        Me.HelpToolStripMenuItem1.Name = "HelpToolStripMenuItem1"
        Me.HelpToolStripMenuItem1.Size = New System.Drawing.Size(260, 22)
        Me.HelpToolStripMenuItem1.Text = "Help..."
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(257, 6)
        '
        'CheckForUpdatesToolStripMenuItem
        '
        Me.CheckForUpdatesToolStripMenuItem.Name = "CheckForUpdatesToolStripMenuItem"
        Me.CheckForUpdatesToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.CheckForUpdatesToolStripMenuItem.Text = "Check for Updates..."
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.AboutToolStripMenuItem.Text = "About..."
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(257, 6)
        '
        'ConnectToRentelinAccountToolStripMenuItem
        '
        Me.ConnectToRentelinAccountToolStripMenuItem.Name = "ConnectToRentelinAccountToolStripMenuItem"
        Me.ConnectToRentelinAccountToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.ConnectToRentelinAccountToolStripMenuItem.Text = "Register your Rentelin account."
        '
        'UpdateToolStripMenuItem
        '
        Me.UpdateToolStripMenuItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.UpdateToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AssetLibraryUpdateAvailableToolStripMenuItem, Me.SoftwareUpdateAvailableToolStripMenuItem})
        Me.UpdateToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UpdateToolStripMenuItem.ForeColor = System.Drawing.SystemColors.Highlight
        Me.UpdateToolStripMenuItem.Image = Global.Depence_2.My.Resources.Icons.UpdateSoftware_16px
        Me.UpdateToolStripMenuItem.Name = "UpdateToolStripMenuItem"
        Me.UpdateToolStripMenuItem.Size = New System.Drawing.Size(125, 22)
        Me.UpdateToolStripMenuItem.Text = "Update available!"
        Me.UpdateToolStripMenuItem.Visible = False
        '
        'AssetLibraryUpdateAvailableToolStripMenuItem
        '
        Me.AssetLibraryUpdateAvailableToolStripMenuItem.Name = "AssetLibraryUpdateAvailableToolStripMenuItem"
        Me.AssetLibraryUpdateAvailableToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.AssetLibraryUpdateAvailableToolStripMenuItem.Text = "Asset Library Update available!"
        '
        'SoftwareUpdateAvailableToolStripMenuItem
        '
        Me.SoftwareUpdateAvailableToolStripMenuItem.Name = "SoftwareUpdateAvailableToolStripMenuItem"
        Me.SoftwareUpdateAvailableToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.SoftwareUpdateAvailableToolStripMenuItem.Text = "Software Update available!"
        '
        'DebugToolStripMenuItem
        '
        Me.DebugToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FixtureDebugToolStripMenuItem, Me.DMXChannelDebugToolStripMenuItem1, Me.ShowcontrolDebugToolStripMenuItem, Me.ToolStripMenuItem32, Me.Cleanup3DResourcesToolStripMenuItem, Me.TestFormAnzeigenToolStripMenuItem, Me.RemoveUnusedModesToolStripMenuItem, Me.ToolStripMenuItem28, Me.ToolStripMenuItem27, Me.TranslatorStartApplicationScanToolStripMenuItem, Me.TranslatorEditLanguagesToolStripMenuItem, Me.ToolStripMenuItem29, Me.StartVRToolStripMenuItem, Me.StopVRToolStripMenuItem, Me.VRPathSettingsToolStripMenuItem, Me.FullscreenSettingsToolStripMenuItem, Me.DXObjectsToolStripMenuItem})
        Me.DebugToolStripMenuItem.Name = "DebugToolStripMenuItem"
        Me.DebugToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.F12), System.Windows.Forms.Keys)
        Me.DebugToolStripMenuItem.Size = New System.Drawing.Size(54, 22)
        Me.DebugToolStripMenuItem.Text = "Debug"
        Me.DebugToolStripMenuItem.Visible = False
        '
        'FixtureDebugToolStripMenuItem
        '
        Me.FixtureDebugToolStripMenuItem.Name = "FixtureDebugToolStripMenuItem"
        Me.FixtureDebugToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.FixtureDebugToolStripMenuItem.Text = "Fixture Debug"
        '
        'DMXChannelDebugToolStripMenuItem1
        '
        Me.DMXChannelDebugToolStripMenuItem1.Name = "DMXChannelDebugToolStripMenuItem1"
        Me.DMXChannelDebugToolStripMenuItem1.Size = New System.Drawing.Size(252, 22)
        Me.DMXChannelDebugToolStripMenuItem1.Text = "DMX Channel Debug"
        '
        'ShowcontrolDebugToolStripMenuItem
        '
        Me.ShowcontrolDebugToolStripMenuItem.Name = "ShowcontrolDebugToolStripMenuItem"
        Me.ShowcontrolDebugToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.ShowcontrolDebugToolStripMenuItem.Text = "Showcontrol Debug"
        '
        'ToolStripMenuItem32
        '
        Me.ToolStripMenuItem32.Name = "ToolStripMenuItem32"
        Me.ToolStripMenuItem32.Size = New System.Drawing.Size(249, 6)
        '
        'Cleanup3DResourcesToolStripMenuItem
        '
        Me.Cleanup3DResourcesToolStripMenuItem.Name = "Cleanup3DResourcesToolStripMenuItem"
        Me.Cleanup3DResourcesToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.Cleanup3DResourcesToolStripMenuItem.Text = "Cleanup 3D Resources"
        '
        'TestFormAnzeigenToolStripMenuItem
        '
        Me.TestFormAnzeigenToolStripMenuItem.Name = "TestFormAnzeigenToolStripMenuItem"
        Me.TestFormAnzeigenToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.TestFormAnzeigenToolStripMenuItem.Text = "Show Test Tools"
        '
        'RemoveUnusedModesToolStripMenuItem
        '
        Me.RemoveUnusedModesToolStripMenuItem.Name = "RemoveUnusedModesToolStripMenuItem"
        Me.RemoveUnusedModesToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.RemoveUnusedModesToolStripMenuItem.Text = "Remove unused Modes"
        '
        'ToolStripMenuItem28
        '
        Me.ToolStripMenuItem28.Name = "ToolStripMenuItem28"
        Me.ToolStripMenuItem28.Size = New System.Drawing.Size(249, 6)
        '
        'ToolStripMenuItem27
        '
        Me.ToolStripMenuItem27.Name = "ToolStripMenuItem27"
        Me.ToolStripMenuItem27.Size = New System.Drawing.Size(249, 6)
        '
        'TranslatorStartApplicationScanToolStripMenuItem
        '
        Me.TranslatorStartApplicationScanToolStripMenuItem.Name = "TranslatorStartApplicationScanToolStripMenuItem"
        Me.TranslatorStartApplicationScanToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.TranslatorStartApplicationScanToolStripMenuItem.Text = "Translator - Start Application Scan"
        '
        'TranslatorEditLanguagesToolStripMenuItem
        '
        Me.TranslatorEditLanguagesToolStripMenuItem.Name = "TranslatorEditLanguagesToolStripMenuItem"
        Me.TranslatorEditLanguagesToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.TranslatorEditLanguagesToolStripMenuItem.Text = "Translator - Edit Languages"
        '
        'ToolStripMenuItem29
        '
        Me.ToolStripMenuItem29.Name = "ToolStripMenuItem29"
        Me.ToolStripMenuItem29.Size = New System.Drawing.Size(249, 6)
        '
        'StartVRToolStripMenuItem
        '
        Me.StartVRToolStripMenuItem.Name = "StartVRToolStripMenuItem"
        Me.StartVRToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.StartVRToolStripMenuItem.Text = "Start VR"
        '
        'StopVRToolStripMenuItem
        '
        Me.StopVRToolStripMenuItem.Name = "StopVRToolStripMenuItem"
        Me.StopVRToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.StopVRToolStripMenuItem.Text = "Stop VR"
        '
        'VRPathSettingsToolStripMenuItem
        '
        Me.VRPathSettingsToolStripMenuItem.Name = "VRPathSettingsToolStripMenuItem"
        Me.VRPathSettingsToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.VRPathSettingsToolStripMenuItem.Text = "VR-Path Settings"
        '
        'FullscreenSettingsToolStripMenuItem
        '
        Me.FullscreenSettingsToolStripMenuItem.Name = "FullscreenSettingsToolStripMenuItem"
        Me.FullscreenSettingsToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.FullscreenSettingsToolStripMenuItem.Text = "Fullscreen Settings"
        '
        'DXObjectsToolStripMenuItem
        '
        Me.DXObjectsToolStripMenuItem.Name = "DXObjectsToolStripMenuItem"
        Me.DXObjectsToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.DXObjectsToolStripMenuItem.Text = "DX Objects"
        '
        'RecordOneFrameShowControlToolStripMenuItem
        '
        Me.RecordOneFrameShowControlToolStripMenuItem.Name = "RecordOneFrameShowControlToolStripMenuItem"
        Me.RecordOneFrameShowControlToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.RecordOneFrameShowControlToolStripMenuItem.Text = "Record one Frame ShowControl"
        '
        'DMXChannelDebugToolStripMenuItem
        '
        Me.DMXChannelDebugToolStripMenuItem.Name = "DMXChannelDebugToolStripMenuItem"
        Me.DMXChannelDebugToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.DMXChannelDebugToolStripMenuItem.Text = "DMX Channel Debug"
        '
        'ControlDebugSettingsToolStripMenuItem
        '
        Me.ControlDebugSettingsToolStripMenuItem.Name = "ControlDebugSettingsToolStripMenuItem"
        Me.ControlDebugSettingsToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.ControlDebugSettingsToolStripMenuItem.Text = "Control Debug Settings"
        '
        'StartControlToolStripMenuItem
        '
        Me.StartControlToolStripMenuItem.Name = "StartControlToolStripMenuItem"
        Me.StartControlToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.StartControlToolStripMenuItem.Text = "Start control"
        '
        'StopControlToolStripMenuItem
        '
        Me.StopControlToolStripMenuItem.Name = "StopControlToolStripMenuItem"
        Me.StopControlToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.StopControlToolStripMenuItem.Text = "Stop control"
        '
        'ToolStripMenuItem31
        '
        Me.ToolStripMenuItem31.Name = "ToolStripMenuItem31"
        Me.ToolStripMenuItem31.Size = New System.Drawing.Size(239, 6)
        '
        'ShowControllerDebugToolStripMenuItem
        '
        Me.ShowControllerDebugToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StartControlToolStripMenuItem, Me.StopControlToolStripMenuItem, Me.ToolStripMenuItem31, Me.ControlDebugSettingsToolStripMenuItem, Me.DMXChannelDebugToolStripMenuItem, Me.RecordOneFrameShowControlToolStripMenuItem})
        Me.ShowControllerDebugToolStripMenuItem.Name = "ShowControllerDebugToolStripMenuItem"
        Me.ShowControllerDebugToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.ShowControllerDebugToolStripMenuItem.Text = "Show Controller Debug"
        '
        'DockPanel1
        '
        Me.DockPanel1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.DockPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DockPanel1.DockBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.DockPanel1.DocumentStyle = WeifenLuo.WinFormsUI.Docking.DocumentStyle.DockingWindow
        Me.DockPanel1.Font = New System.Drawing.Font("Source Sans Pro", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DockPanel1.Location = New System.Drawing.Point(0, 146)
        Me.DockPanel1.Name = "DockPanel1"
        Me.DockPanel1.Size = New System.Drawing.Size(1546, 478)
        DockPanelGradient1.EndColor = System.Drawing.SystemColors.ControlLight
        DockPanelGradient1.StartColor = System.Drawing.SystemColors.ControlLight
        AutoHideStripSkin1.DockStripGradient = DockPanelGradient1
        TabGradient1.EndColor = System.Drawing.SystemColors.Control
        TabGradient1.StartColor = System.Drawing.SystemColors.Control
        TabGradient1.TextColor = System.Drawing.Color.LightSteelBlue
        AutoHideStripSkin1.TabGradient = TabGradient1
        AutoHideStripSkin1.TextFont = New System.Drawing.Font("Segoe UI", 9.0!)
        DockPanelSkin1.AutoHideStripSkin = AutoHideStripSkin1
        TabGradient2.EndColor = System.Drawing.SystemColors.ControlLightLight
        TabGradient2.StartColor = System.Drawing.SystemColors.ControlLightLight
        TabGradient2.TextColor = System.Drawing.SystemColors.ControlText
        DockPaneStripGradient1.ActiveTabGradient = TabGradient2
        DockPanelGradient2.EndColor = System.Drawing.SystemColors.Control
        DockPanelGradient2.StartColor = System.Drawing.SystemColors.Control
        DockPaneStripGradient1.DockStripGradient = DockPanelGradient2
        TabGradient3.EndColor = System.Drawing.SystemColors.ControlLight
        TabGradient3.StartColor = System.Drawing.SystemColors.ControlLight
        TabGradient3.TextColor = System.Drawing.SystemColors.ControlText
        DockPaneStripGradient1.InactiveTabGradient = TabGradient3
        DockPaneStripSkin1.DocumentGradient = DockPaneStripGradient1
        DockPaneStripSkin1.TextFont = New System.Drawing.Font("Segoe UI", 9.0!)
        TabGradient4.EndColor = System.Drawing.SystemColors.ActiveCaption
        TabGradient4.LinearGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        TabGradient4.StartColor = System.Drawing.SystemColors.GradientActiveCaption
        TabGradient4.TextColor = System.Drawing.Color.LightSteelBlue
        DockPaneStripToolWindowGradient1.ActiveCaptionGradient = TabGradient4
        TabGradient5.EndColor = System.Drawing.SystemColors.Control
        TabGradient5.StartColor = System.Drawing.SystemColors.Control
        TabGradient5.TextColor = System.Drawing.Color.White
        DockPaneStripToolWindowGradient1.ActiveTabGradient = TabGradient5
        DockPanelGradient3.EndColor = System.Drawing.SystemColors.ControlLight
        DockPanelGradient3.LinearGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        DockPanelGradient3.StartColor = System.Drawing.SystemColors.ControlDarkDark
        DockPaneStripToolWindowGradient1.DockStripGradient = DockPanelGradient3
        TabGradient6.EndColor = System.Drawing.SystemColors.ActiveCaption
        TabGradient6.LinearGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        TabGradient6.StartColor = System.Drawing.SystemColors.GradientActiveCaption
        TabGradient6.TextColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        DockPaneStripToolWindowGradient1.InactiveCaptionGradient = TabGradient6
        TabGradient7.EndColor = System.Drawing.Color.Transparent
        TabGradient7.StartColor = System.Drawing.Color.Transparent
        TabGradient7.TextColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        DockPaneStripToolWindowGradient1.InactiveTabGradient = TabGradient7
        DockPaneStripSkin1.ToolWindowGradient = DockPaneStripToolWindowGradient1
        DockPanelSkin1.DockPaneStripSkin = DockPaneStripSkin1
        Me.DockPanel1.Theme = New WeifenLuo.WinFormsUI.Docking.DockPanelSkinTheme(DockPanelSkin1)
        Me.DockPanel1.TabIndex = 3
        '
        'WorkSpaceSelector
        '
        Me.WorkSpaceSelector.AnimateIndicator = False
        Me.WorkSpaceSelector.Font = New System.Drawing.Font("Source Sans Pro", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WorkSpaceSelector.ItemPadding = 20
        LinedTabSelectorItem1.Text = "Construction"
        LinedTabSelectorItem1.Visible = True
        LinedTabSelectorItem2.Text = "ShowControl"
        LinedTabSelectorItem2.Visible = True
        LinedTabSelectorItem3.Text = "Animation"
        LinedTabSelectorItem3.Visible = True
        LinedTabSelectorItem4.Text = "Hardware"
        LinedTabSelectorItem4.Visible = True
        Me.WorkSpaceSelector.Items.Add(LinedTabSelectorItem1)
        Me.WorkSpaceSelector.Items.Add(LinedTabSelectorItem2)
        Me.WorkSpaceSelector.Items.Add(LinedTabSelectorItem3)
        Me.WorkSpaceSelector.Items.Add(LinedTabSelectorItem4)
        Me.WorkSpaceSelector.Location = New System.Drawing.Point(564, 2)
        Me.WorkSpaceSelector.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.WorkSpaceSelector.Name = "WorkSpaceSelector"
        Me.WorkSpaceSelector.SelectedIndex = 0
        Me.WorkSpaceSelector.Size = New System.Drawing.Size(421, 25)
        Me.WorkSpaceSelector.TabIndex = 8
        '
        'BarPanel_Main
        '
        Me.BarPanel_Main.Controls.Add(Me.WorkSpaceSelector)
        Me.BarPanel_Main.Dock = System.Windows.Forms.DockStyle.Top
        Me.BarPanel_Main.Location = New System.Drawing.Point(0, 24)
        Me.BarPanel_Main.Name = "BarPanel_Main"
        Me.BarPanel_Main.Size = New System.Drawing.Size(1546, 28)
        Me.BarPanel_Main.TabIndex = 10
        '
        'BarPanel_FixBuilder
        '
        Me.BarPanel_FixBuilder.Controls.Add(Me.ToolStrip2)
        Me.BarPanel_FixBuilder.Dock = System.Windows.Forms.DockStyle.Top
        Me.BarPanel_FixBuilder.Location = New System.Drawing.Point(0, 52)
        Me.BarPanel_FixBuilder.Name = "BarPanel_FixBuilder"
        Me.BarPanel_FixBuilder.Size = New System.Drawing.Size(1546, 28)
        Me.BarPanel_FixBuilder.TabIndex = 11
        '
        'ToolStrip2
        '
        Me.ToolStrip2.AutoSize = False
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Left
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripDropDownButton1, Me.btnTestroom, Me.btnDisableDMX, Me.btnLEDEditor})
        Me.ToolStrip2.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.ToolStrip2.Size = New System.Drawing.Size(518, 28)
        Me.ToolStrip2.TabIndex = 0
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImportMovingHead3DTemplateToolStripMenuItem, Me.ImportScanner3DTemplateToolStripMenuItem, Me.ImportSpot3DTemplateToolStripMenuItem})
        Me.ToolStripDropDownButton1.Image = Global.Depence_2.My.Resources.Icons.Depence_2_Icons_Import3DModel
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(131, 25)
        Me.ToolStripDropDownButton1.Text = "Import Template"
        '
        'ImportMovingHead3DTemplateToolStripMenuItem
        '
        Me.ImportMovingHead3DTemplateToolStripMenuItem.Name = "ImportMovingHead3DTemplateToolStripMenuItem"
        Me.ImportMovingHead3DTemplateToolStripMenuItem.Size = New System.Drawing.Size(255, 22)
        Me.ImportMovingHead3DTemplateToolStripMenuItem.Text = "Import Moving-Head 3D Template"
        '
        'ImportScanner3DTemplateToolStripMenuItem
        '
        Me.ImportScanner3DTemplateToolStripMenuItem.Name = "ImportScanner3DTemplateToolStripMenuItem"
        Me.ImportScanner3DTemplateToolStripMenuItem.Size = New System.Drawing.Size(255, 22)
        Me.ImportScanner3DTemplateToolStripMenuItem.Text = "Import Scanner 3D Template"
        '
        'ImportSpot3DTemplateToolStripMenuItem
        '
        Me.ImportSpot3DTemplateToolStripMenuItem.Name = "ImportSpot3DTemplateToolStripMenuItem"
        Me.ImportSpot3DTemplateToolStripMenuItem.Size = New System.Drawing.Size(255, 22)
        Me.ImportSpot3DTemplateToolStripMenuItem.Text = "Import Spot 3D Template"
        '
        'btnTestroom
        '
        Me.btnTestroom.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NoTestroomToolStripMenuItem, Me.IndoorTestroomToolStripMenuItem, Me.OutdoorTestareaToolStripMenuItem})
        Me.btnTestroom.Image = Global.Depence_2.My.Resources.Icons._3DModel
        Me.btnTestroom.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTestroom.Name = "btnTestroom"
        Me.btnTestroom.Size = New System.Drawing.Size(93, 25)
        Me.btnTestroom.Text = "Testroom"
        '
        'NoTestroomToolStripMenuItem
        '
        Me.NoTestroomToolStripMenuItem.Name = "NoTestroomToolStripMenuItem"
        Me.NoTestroomToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.NoTestroomToolStripMenuItem.Text = "No Testroom"
        '
        'IndoorTestroomToolStripMenuItem
        '
        Me.IndoorTestroomToolStripMenuItem.Name = "IndoorTestroomToolStripMenuItem"
        Me.IndoorTestroomToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.IndoorTestroomToolStripMenuItem.Text = "Indoor Testroom"
        '
        'OutdoorTestareaToolStripMenuItem
        '
        Me.OutdoorTestareaToolStripMenuItem.Name = "OutdoorTestareaToolStripMenuItem"
        Me.OutdoorTestareaToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.OutdoorTestareaToolStripMenuItem.Text = "Outdoor Testarea"
        '
        'btnDisableDMX
        '
        Me.btnDisableDMX.Image = Global.Depence_2.My.Resources.Icons.Depence_2_Icons_2_DisableDMX1
        Me.btnDisableDMX.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDisableDMX.Name = "btnDisableDMX"
        Me.btnDisableDMX.Size = New System.Drawing.Size(102, 25)
        Me.btnDisableDMX.Text = "Disable DMX"
        '
        'btnLEDEditor
        '
        Me.btnLEDEditor.Image = Global.Depence_2.My.Resources.Icons.Light
        Me.btnLEDEditor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnLEDEditor.Name = "btnLEDEditor"
        Me.btnLEDEditor.Size = New System.Drawing.Size(89, 25)
        Me.btnLEDEditor.Text = "LED Editor"
        '
        'BarPanel_ModelBuilder
        '
        Me.BarPanel_ModelBuilder.Controls.Add(Me.ToolStrip3)
        Me.BarPanel_ModelBuilder.Dock = System.Windows.Forms.DockStyle.Top
        Me.BarPanel_ModelBuilder.Location = New System.Drawing.Point(0, 80)
        Me.BarPanel_ModelBuilder.Name = "BarPanel_ModelBuilder"
        Me.BarPanel_ModelBuilder.Size = New System.Drawing.Size(1546, 28)
        Me.BarPanel_ModelBuilder.TabIndex = 13
        '
        'ToolStrip3
        '
        Me.ToolStrip3.AutoSize = False
        Me.ToolStrip3.Dock = System.Windows.Forms.DockStyle.Left
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnTestHuman})
        Me.ToolStrip3.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.ToolStrip3.Size = New System.Drawing.Size(147, 28)
        Me.ToolStrip3.TabIndex = 0
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'btnTestHuman
        '
        Me.btnTestHuman.CheckOnClick = True
        Me.btnTestHuman.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnTestHuman.Image = Global.Depence_2.My.Resources.Icons.ScaleHuman_16px
        Me.btnTestHuman.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTestHuman.Name = "btnTestHuman"
        Me.btnTestHuman.Size = New System.Drawing.Size(28, 25)
        Me.btnTestHuman.Text = "Scale Human"
        Me.btnTestHuman.ToolTipText = "Shows a test human for scaling your models"
        '
        'BarPanel_MaterialBuilder
        '
        Me.BarPanel_MaterialBuilder.Controls.Add(Me.ToolStrip1)
        Me.BarPanel_MaterialBuilder.Dock = System.Windows.Forms.DockStyle.Top
        Me.BarPanel_MaterialBuilder.Location = New System.Drawing.Point(0, 108)
        Me.BarPanel_MaterialBuilder.Name = "BarPanel_MaterialBuilder"
        Me.BarPanel_MaterialBuilder.Size = New System.Drawing.Size(1546, 38)
        Me.BarPanel_MaterialBuilder.TabIndex = 14
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Left
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnRoundCube, Me.btnShaderBall, Me.btnCube, Me.btnSphere, Me.btnPlane, Me.btnTestHumanMat})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.ToolStrip1.Size = New System.Drawing.Size(196, 38)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnRoundCube
        '
        Me.btnRoundCube.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnRoundCube.Image = Global.Depence_2.My.Resources.Icons.RoundedCube
        Me.btnRoundCube.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRoundCube.Name = "btnRoundCube"
        Me.btnRoundCube.Size = New System.Drawing.Size(28, 35)
        Me.btnRoundCube.Text = "ToolStripButton1"
        '
        'btnShaderBall
        '
        Me.btnShaderBall.Checked = True
        Me.btnShaderBall.CheckState = System.Windows.Forms.CheckState.Checked
        Me.btnShaderBall.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnShaderBall.Image = Global.Depence_2.My.Resources.Icons.ShaderBall
        Me.btnShaderBall.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnShaderBall.Name = "btnShaderBall"
        Me.btnShaderBall.Size = New System.Drawing.Size(28, 35)
        Me.btnShaderBall.Text = "ToolStripButton2"
        '
        'btnCube
        '
        Me.btnCube.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnCube.Image = Global.Depence_2.My.Resources.Icons.ModelCube
        Me.btnCube.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCube.Name = "btnCube"
        Me.btnCube.Size = New System.Drawing.Size(28, 35)
        Me.btnCube.Text = "ToolStripButton3"
        '
        'btnSphere
        '
        Me.btnSphere.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSphere.Image = Global.Depence_2.My.Resources.Icons.ModelSphere
        Me.btnSphere.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSphere.Name = "btnSphere"
        Me.btnSphere.Size = New System.Drawing.Size(28, 35)
        Me.btnSphere.Text = "ToolStripButton4"
        '
        'btnPlane
        '
        Me.btnPlane.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPlane.Image = Global.Depence_2.My.Resources.Icons.ModelPlane
        Me.btnPlane.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPlane.Name = "btnPlane"
        Me.btnPlane.Size = New System.Drawing.Size(28, 35)
        Me.btnPlane.Text = "ToolStripButton5"
        '
        'btnTestHumanMat
        '
        Me.btnTestHumanMat.CheckOnClick = True
        Me.btnTestHumanMat.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnTestHumanMat.Image = Global.Depence_2.My.Resources.Icons.ScaleHuman_16px
        Me.btnTestHumanMat.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTestHumanMat.Name = "btnTestHumanMat"
        Me.btnTestHumanMat.Size = New System.Drawing.Size(28, 35)
        Me.btnTestHumanMat.Text = "Scale Human"
        Me.btnTestHumanMat.ToolTipText = "Shows a test human for scaling your models"
        '
        'pbModules
        '
        Me.pbModules.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbModules.Location = New System.Drawing.Point(1397, 627)
        Me.pbModules.Name = "pbModules"
        Me.pbModules.Size = New System.Drawing.Size(140, 16)
        Me.pbModules.TabIndex = 16
        Me.pbModules.TabStop = False
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1546, 646)
        Me.Controls.Add(Me.pbModules)
        Me.Controls.Add(Me.DockPanel1)
        Me.Controls.Add(Me.BarPanel_MaterialBuilder)
        Me.Controls.Add(Me.BarPanel_ModelBuilder)
        Me.Controls.Add(Me.BarPanel_FixBuilder)
        Me.Controls.Add(Me.BarPanel_Main)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(ComponentResourceManager.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = ""
        Me.Text = "Depence"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.MainApplicationMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OpenShowPopup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WindowsDropDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WorkspaceDropDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenu2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FixtureBuilderMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GalleryDropDown2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.BarPanel_Main.ResumeLayout(False)
        Me.BarPanel_FixBuilder.ResumeLayout(False)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.BarPanel_ModelBuilder.ResumeLayout(False)
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.BarPanel_MaterialBuilder.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.pbModules, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
