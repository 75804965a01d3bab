<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TRenderViewControl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
                TRenderViewControl_Disposed(Me, Nothing)
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.CameraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SceneCameraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditorCameraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.RotationFocusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MouseCursorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectedObjectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CameraToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.WorldCenterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LimitPickdistanceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.PerspectiveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ParallelViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LeftToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RightToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FrontToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TopToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BottomToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IsometricToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VRRenderingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ResetCameraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DisplayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PhotorealisticToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CADRenderingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.WireframeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.LinealToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.FitBackgroundImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReloadShadersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EngineDebugToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewDebugToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowPrvToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetParticlesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FullToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdateReflectionProbeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RenderPanel = New System.Windows.Forms.Panel()
        Me.cbLiveMode = New System.Windows.Forms.CheckBox()
        Me.ContextMenu_Object = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteObjectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DuplicateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupObjectsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UngroupObjectsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.CreateFixtureModuleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DestroyFixtureModuleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.AddDistributorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WaterDistributorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LightDistributorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PowerDistributorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutoConnectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DisconnectAllConnectionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.MoveToLayerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArrangeObjectsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.FilterByTypeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChangeModeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripSeparator()
        Me.AdvancedSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlphaImgButton4 = New DControls.AlphaImgButton()
        Me.ZoomToSelectedObjectsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.ContextMenu_Object.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("Source Sans Pro", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CameraToolStripMenuItem, Me.DisplayToolStripMenuItem, Me.ViewToolStripMenuItem, Me.SettingsToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.MenuStrip1.Size = New System.Drawing.Size(641, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'CameraToolStripMenuItem
        '
        Me.CameraToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SceneCameraToolStripMenuItem, Me.RotationFocusToolStripMenuItem, Me.LimitPickdistanceToolStripMenuItem, Me.ZoomToSelectedObjectsToolStripMenuItem, Me.ToolStripMenuItem1, Me.PerspectiveToolStripMenuItem, Me.ParallelViewToolStripMenuItem, Me.LeftToolStripMenuItem, Me.RightToolStripMenuItem, Me.FrontToolStripMenuItem, Me.BackToolStripMenuItem, Me.TopToolStripMenuItem, Me.BottomToolStripMenuItem, Me.IsometricToolStripMenuItem, Me.VRRenderingToolStripMenuItem, Me.ToolStripMenuItem11, Me.ResetCameraToolStripMenuItem})
        Me.CameraToolStripMenuItem.Name = "CameraToolStripMenuItem"
        Me.CameraToolStripMenuItem.Size = New System.Drawing.Size(58, 20)
        Me.CameraToolStripMenuItem.Text = "Camera"
        '
        'SceneCameraToolStripMenuItem
        '
        Me.SceneCameraToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditorCameraToolStripMenuItem, Me.ToolStripMenuItem4})
        Me.SceneCameraToolStripMenuItem.Name = "SceneCameraToolStripMenuItem"
        Me.SceneCameraToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.SceneCameraToolStripMenuItem.Text = "Scene Camera"
        '
        'EditorCameraToolStripMenuItem
        '
        Me.EditorCameraToolStripMenuItem.Checked = True
        Me.EditorCameraToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.EditorCameraToolStripMenuItem.Name = "EditorCameraToolStripMenuItem"
        Me.EditorCameraToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.EditorCameraToolStripMenuItem.Text = "Editor Camera"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(143, 6)
        '
        'RotationFocusToolStripMenuItem
        '
        Me.RotationFocusToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MouseCursorToolStripMenuItem, Me.SelectedObjectToolStripMenuItem, Me.CameraToolStripMenuItem1, Me.WorldCenterToolStripMenuItem})
        Me.RotationFocusToolStripMenuItem.Name = "RotationFocusToolStripMenuItem"
        Me.RotationFocusToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.RotationFocusToolStripMenuItem.Text = "Rotation Focus"
        '
        'MouseCursorToolStripMenuItem
        '
        Me.MouseCursorToolStripMenuItem.Checked = True
        Me.MouseCursorToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MouseCursorToolStripMenuItem.Name = "MouseCursorToolStripMenuItem"
        Me.MouseCursorToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.MouseCursorToolStripMenuItem.Text = "Mouse Cursor"
        '
        'SelectedObjectToolStripMenuItem
        '
        Me.SelectedObjectToolStripMenuItem.Name = "SelectedObjectToolStripMenuItem"
        Me.SelectedObjectToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.SelectedObjectToolStripMenuItem.Text = "Selected Object"
        '
        'CameraToolStripMenuItem1
        '
        Me.CameraToolStripMenuItem1.Name = "CameraToolStripMenuItem1"
        Me.CameraToolStripMenuItem1.Size = New System.Drawing.Size(152, 22)
        Me.CameraToolStripMenuItem1.Text = "Camera"
        '
        'WorldCenterToolStripMenuItem
        '
        Me.WorldCenterToolStripMenuItem.Name = "WorldCenterToolStripMenuItem"
        Me.WorldCenterToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.WorldCenterToolStripMenuItem.Text = "World Center"
        '
        'LimitPickdistanceToolStripMenuItem
        '
        Me.LimitPickdistanceToolStripMenuItem.CheckOnClick = True
        Me.LimitPickdistanceToolStripMenuItem.Name = "LimitPickdistanceToolStripMenuItem"
        Me.LimitPickdistanceToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.LimitPickdistanceToolStripMenuItem.Text = "Limit Pickdistance"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(197, 6)
        '
        'PerspectiveToolStripMenuItem
        '
        Me.PerspectiveToolStripMenuItem.Checked = True
        Me.PerspectiveToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.PerspectiveToolStripMenuItem.Name = "PerspectiveToolStripMenuItem"
        Me.PerspectiveToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.PerspectiveToolStripMenuItem.Tag = "0"
        Me.PerspectiveToolStripMenuItem.Text = "Perspective"
        '
        'ParallelViewToolStripMenuItem
        '
        Me.ParallelViewToolStripMenuItem.Name = "ParallelViewToolStripMenuItem"
        Me.ParallelViewToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.ParallelViewToolStripMenuItem.Tag = "1"
        Me.ParallelViewToolStripMenuItem.Text = "Parallel "
        '
        'LeftToolStripMenuItem
        '
        Me.LeftToolStripMenuItem.Image = Global.Depence_2.My.Resources.Resources.Left_View_32
        Me.LeftToolStripMenuItem.Name = "LeftToolStripMenuItem"
        Me.LeftToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.LeftToolStripMenuItem.Tag = "2"
        Me.LeftToolStripMenuItem.Text = "Left"
        '
        'RightToolStripMenuItem
        '
        Me.RightToolStripMenuItem.Image = Global.Depence_2.My.Resources.Resources.Right_View_32
        Me.RightToolStripMenuItem.Name = "RightToolStripMenuItem"
        Me.RightToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.RightToolStripMenuItem.Tag = "3"
        Me.RightToolStripMenuItem.Text = "Right"
        '
        'FrontToolStripMenuItem
        '
        Me.FrontToolStripMenuItem.Image = Global.Depence_2.My.Resources.Resources.Front_View_32
        Me.FrontToolStripMenuItem.Name = "FrontToolStripMenuItem"
        Me.FrontToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.FrontToolStripMenuItem.Tag = "4"
        Me.FrontToolStripMenuItem.Text = "Front"
        '
        'BackToolStripMenuItem
        '
        Me.BackToolStripMenuItem.Image = Global.Depence_2.My.Resources.Resources.Back_View_32
        Me.BackToolStripMenuItem.Name = "BackToolStripMenuItem"
        Me.BackToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.BackToolStripMenuItem.Tag = "5"
        Me.BackToolStripMenuItem.Text = "Back"
        '
        'TopToolStripMenuItem
        '
        Me.TopToolStripMenuItem.Image = Global.Depence_2.My.Resources.Resources.Top_View_32
        Me.TopToolStripMenuItem.Name = "TopToolStripMenuItem"
        Me.TopToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.TopToolStripMenuItem.Tag = "6"
        Me.TopToolStripMenuItem.Text = "Top"
        '
        'BottomToolStripMenuItem
        '
        Me.BottomToolStripMenuItem.Image = Global.Depence_2.My.Resources.Resources.Bottom_View_32
        Me.BottomToolStripMenuItem.Name = "BottomToolStripMenuItem"
        Me.BottomToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.BottomToolStripMenuItem.Tag = "7"
        Me.BottomToolStripMenuItem.Text = "Bottom"
        '
        'IsometricToolStripMenuItem
        '
        Me.IsometricToolStripMenuItem.Image = Global.Depence_2.My.Resources.Resources.Orthogonal_View_Filled_32
        Me.IsometricToolStripMenuItem.Name = "IsometricToolStripMenuItem"
        Me.IsometricToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.IsometricToolStripMenuItem.Tag = "8"
        Me.IsometricToolStripMenuItem.Text = "Isometric"
        '
        'VRRenderingToolStripMenuItem
        '
        Me.VRRenderingToolStripMenuItem.Name = "VRRenderingToolStripMenuItem"
        Me.VRRenderingToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.VRRenderingToolStripMenuItem.Text = "VR Rendering"
        Me.VRRenderingToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(197, 6)
        '
        'ResetCameraToolStripMenuItem
        '
        Me.ResetCameraToolStripMenuItem.Name = "ResetCameraToolStripMenuItem"
        Me.ResetCameraToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.ResetCameraToolStripMenuItem.Text = "Reset Camera"
        '
        'DisplayToolStripMenuItem
        '
        Me.DisplayToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PhotorealisticToolStripMenuItem, Me.CADRenderingToolStripMenuItem, Me.ToolStripMenuItem3, Me.WireframeToolStripMenuItem, Me.ToolStripMenuItem7, Me.LinealToolStripMenuItem, Me.ToolStripMenuItem9, Me.FitBackgroundImageToolStripMenuItem})
        Me.DisplayToolStripMenuItem.Name = "DisplayToolStripMenuItem"
        Me.DisplayToolStripMenuItem.Size = New System.Drawing.Size(56, 20)
        Me.DisplayToolStripMenuItem.Text = "Display"
        '
        'PhotorealisticToolStripMenuItem
        '
        Me.PhotorealisticToolStripMenuItem.Name = "PhotorealisticToolStripMenuItem"
        Me.PhotorealisticToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.PhotorealisticToolStripMenuItem.Text = "Photorealistic"
        '
        'CADRenderingToolStripMenuItem
        '
        Me.CADRenderingToolStripMenuItem.Name = "CADRenderingToolStripMenuItem"
        Me.CADRenderingToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.CADRenderingToolStripMenuItem.Text = "CAD Rendering"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(181, 6)
        '
        'WireframeToolStripMenuItem
        '
        Me.WireframeToolStripMenuItem.CheckOnClick = True
        Me.WireframeToolStripMenuItem.Name = "WireframeToolStripMenuItem"
        Me.WireframeToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.WireframeToolStripMenuItem.Text = "Wireframe"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(181, 6)
        '
        'LinealToolStripMenuItem
        '
        Me.LinealToolStripMenuItem.CheckOnClick = True
        Me.LinealToolStripMenuItem.Name = "LinealToolStripMenuItem"
        Me.LinealToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.LinealToolStripMenuItem.Text = "Ruler"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(181, 6)
        '
        'FitBackgroundImageToolStripMenuItem
        '
        Me.FitBackgroundImageToolStripMenuItem.Name = "FitBackgroundImageToolStripMenuItem"
        Me.FitBackgroundImageToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.FitBackgroundImageToolStripMenuItem.Text = "Fit Background Image"
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReloadShadersToolStripMenuItem, Me.EngineDebugToolStripMenuItem, Me.ViewDebugToolStripMenuItem, Me.ShowPrvToolStripMenuItem, Me.ResetParticlesToolStripMenuItem, Me.FullToolStripMenuItem, Me.UpdateReflectionProbeToolStripMenuItem, Me.UpdateToolStripMenuItem})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(43, 20)
        Me.ViewToolStripMenuItem.Text = "View"
        '
        'ReloadShadersToolStripMenuItem
        '
        Me.ReloadShadersToolStripMenuItem.Name = "ReloadShadersToolStripMenuItem"
        Me.ReloadShadersToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.ReloadShadersToolStripMenuItem.Text = "Reload Shaders"
        '
        'EngineDebugToolStripMenuItem
        '
        Me.EngineDebugToolStripMenuItem.Name = "EngineDebugToolStripMenuItem"
        Me.EngineDebugToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.EngineDebugToolStripMenuItem.Text = "Engine Debug"
        '
        'ViewDebugToolStripMenuItem
        '
        Me.ViewDebugToolStripMenuItem.Name = "ViewDebugToolStripMenuItem"
        Me.ViewDebugToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.ViewDebugToolStripMenuItem.Text = "View Debug"
        '
        'ShowPrvToolStripMenuItem
        '
        Me.ShowPrvToolStripMenuItem.Name = "ShowPrvToolStripMenuItem"
        Me.ShowPrvToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.ShowPrvToolStripMenuItem.Text = "ShowPrv"
        '
        'ResetParticlesToolStripMenuItem
        '
        Me.ResetParticlesToolStripMenuItem.Name = "ResetParticlesToolStripMenuItem"
        Me.ResetParticlesToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.ResetParticlesToolStripMenuItem.Text = "Reset Particles"
        '
        'FullToolStripMenuItem
        '
        Me.FullToolStripMenuItem.Name = "FullToolStripMenuItem"
        Me.FullToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.FullToolStripMenuItem.Text = "Camera"
        '
        'UpdateReflectionProbeToolStripMenuItem
        '
        Me.UpdateReflectionProbeToolStripMenuItem.Name = "UpdateReflectionProbeToolStripMenuItem"
        Me.UpdateReflectionProbeToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.UpdateReflectionProbeToolStripMenuItem.Text = "Update Reflection probe"
        '
        'UpdateToolStripMenuItem
        '
        Me.UpdateToolStripMenuItem.Name = "UpdateToolStripMenuItem"
        Me.UpdateToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.UpdateToolStripMenuItem.Text = "Update"
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.SettingsToolStripMenuItem.Text = "Settings"
        '
        'RenderPanel
        '
        Me.RenderPanel.AllowDrop = True
        Me.RenderPanel.BackColor = System.Drawing.SystemColors.ControlDark
        Me.RenderPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RenderPanel.Location = New System.Drawing.Point(0, 24)
        Me.RenderPanel.Name = "RenderPanel"
        Me.RenderPanel.Size = New System.Drawing.Size(641, 360)
        Me.RenderPanel.TabIndex = 1
        '
        'cbLiveMode
        '
        Me.cbLiveMode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbLiveMode.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbLiveMode.Location = New System.Drawing.Point(553, 1)
        Me.cbLiveMode.Name = "cbLiveMode"
        Me.cbLiveMode.Size = New System.Drawing.Size(50, 23)
        Me.cbLiveMode.TabIndex = 6
        Me.cbLiveMode.Text = "Live"
        Me.cbLiveMode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cbLiveMode.UseVisualStyleBackColor = True
        '
        'ContextMenu_Object
        '
        Me.ContextMenu_Object.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteObjectToolStripMenuItem, Me.DuplicateToolStripMenuItem, Me.GroupObjectsToolStripMenuItem, Me.UngroupObjectsToolStripMenuItem, Me.ToolStripMenuItem2, Me.CreateFixtureModuleToolStripMenuItem, Me.DestroyFixtureModuleToolStripMenuItem, Me.ToolStripMenuItem5, Me.AddDistributorToolStripMenuItem, Me.AutoConnectToolStripMenuItem, Me.DisconnectAllConnectionsToolStripMenuItem, Me.ToolStripMenuItem6, Me.MoveToLayerToolStripMenuItem, Me.ArrangeObjectsToolStripMenuItem, Me.ToolStripMenuItem8, Me.FilterByTypeToolStripMenuItem, Me.ChangeModeToolStripMenuItem, Me.ToolStripMenuItem10, Me.AdvancedSettingsToolStripMenuItem})
        Me.ContextMenu_Object.Name = "ContextMenu_Object"
        Me.ContextMenu_Object.Size = New System.Drawing.Size(221, 342)
        '
        'DeleteObjectToolStripMenuItem
        '
        Me.DeleteObjectToolStripMenuItem.Image = Global.Depence_2.My.Resources.Resources.delete
        Me.DeleteObjectToolStripMenuItem.Name = "DeleteObjectToolStripMenuItem"
        Me.DeleteObjectToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.DeleteObjectToolStripMenuItem.Text = "Delete Selected"
        Me.DeleteObjectToolStripMenuItem.ToolTipText = "Deletes selected Objects"
        '
        'DuplicateToolStripMenuItem
        '
        Me.DuplicateToolStripMenuItem.Name = "DuplicateToolStripMenuItem"
        Me.DuplicateToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.DuplicateToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.DuplicateToolStripMenuItem.Text = "Duplicate..."
        Me.DuplicateToolStripMenuItem.ToolTipText = "Duplicates selected Objects"
        '
        'GroupObjectsToolStripMenuItem
        '
        Me.GroupObjectsToolStripMenuItem.Image = Global.Depence_2.My.Resources.Resources.Depence_2_Icons_GroupObjects
        Me.GroupObjectsToolStripMenuItem.Name = "GroupObjectsToolStripMenuItem"
        Me.GroupObjectsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.GroupObjectsToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.GroupObjectsToolStripMenuItem.Text = "Group Objects"
        '
        'UngroupObjectsToolStripMenuItem
        '
        Me.UngroupObjectsToolStripMenuItem.Image = Global.Depence_2.My.Resources.Resources.Depence_2_Icons_UngroupObjects
        Me.UngroupObjectsToolStripMenuItem.Name = "UngroupObjectsToolStripMenuItem"
        Me.UngroupObjectsToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.UngroupObjectsToolStripMenuItem.Text = "Ungroup Objects"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(217, 6)
        '
        'CreateFixtureModuleToolStripMenuItem
        '
        Me.CreateFixtureModuleToolStripMenuItem.Name = "CreateFixtureModuleToolStripMenuItem"
        Me.CreateFixtureModuleToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.CreateFixtureModuleToolStripMenuItem.Text = "Combine to Fixture Module"
        '
        'DestroyFixtureModuleToolStripMenuItem
        '
        Me.DestroyFixtureModuleToolStripMenuItem.Name = "DestroyFixtureModuleToolStripMenuItem"
        Me.DestroyFixtureModuleToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.DestroyFixtureModuleToolStripMenuItem.Text = "Destroy Fixture Module"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(217, 6)
        '
        'AddDistributorToolStripMenuItem
        '
        Me.AddDistributorToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WaterDistributorToolStripMenuItem, Me.LightDistributorToolStripMenuItem, Me.PowerDistributorToolStripMenuItem})
        Me.AddDistributorToolStripMenuItem.Image = Global.Depence_2.My.Resources.Resources.Distributor_16
        Me.AddDistributorToolStripMenuItem.Name = "AddDistributorToolStripMenuItem"
        Me.AddDistributorToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.AddDistributorToolStripMenuItem.Text = "Add Distributor"
        Me.AddDistributorToolStripMenuItem.ToolTipText = "Creates a Distributor Fixture to distribute signals"
        '
        'WaterDistributorToolStripMenuItem
        '
        Me.WaterDistributorToolStripMenuItem.Name = "WaterDistributorToolStripMenuItem"
        Me.WaterDistributorToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.WaterDistributorToolStripMenuItem.Text = "Water Distributor"
        '
        'LightDistributorToolStripMenuItem
        '
        Me.LightDistributorToolStripMenuItem.Name = "LightDistributorToolStripMenuItem"
        Me.LightDistributorToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.LightDistributorToolStripMenuItem.Text = "Light Distributor"
        '
        'PowerDistributorToolStripMenuItem
        '
        Me.PowerDistributorToolStripMenuItem.Name = "PowerDistributorToolStripMenuItem"
        Me.PowerDistributorToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.PowerDistributorToolStripMenuItem.Text = "Power Distributor"
        '
        'AutoConnectToolStripMenuItem
        '
        Me.AutoConnectToolStripMenuItem.Image = Global.Depence_2.My.Resources.Resources.AutoConnect
        Me.AutoConnectToolStripMenuItem.Name = "AutoConnectToolStripMenuItem"
        Me.AutoConnectToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.AutoConnectToolStripMenuItem.Text = "Autoconnect"
        Me.AutoConnectToolStripMenuItem.ToolTipText = "Autoconnects all selected fixtures"
        '
        'DisconnectAllConnectionsToolStripMenuItem
        '
        Me.DisconnectAllConnectionsToolStripMenuItem.Image = Global.Depence_2.My.Resources.Resources.Disconnect
        Me.DisconnectAllConnectionsToolStripMenuItem.Name = "DisconnectAllConnectionsToolStripMenuItem"
        Me.DisconnectAllConnectionsToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.DisconnectAllConnectionsToolStripMenuItem.Text = "Disconnect"
        Me.DisconnectAllConnectionsToolStripMenuItem.ToolTipText = "Disconnects all connections on selected objects"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(217, 6)
        '
        'MoveToLayerToolStripMenuItem
        '
        Me.MoveToLayerToolStripMenuItem.Image = Global.Depence_2.My.Resources.Resources.Depence_2_Icons_AddLayer
        Me.MoveToLayerToolStripMenuItem.Name = "MoveToLayerToolStripMenuItem"
        Me.MoveToLayerToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.MoveToLayerToolStripMenuItem.Text = "Move to Layer"
        '
        'ArrangeObjectsToolStripMenuItem
        '
        Me.ArrangeObjectsToolStripMenuItem.Image = Global.Depence_2.My.Resources.Resources.Arrange1
        Me.ArrangeObjectsToolStripMenuItem.Name = "ArrangeObjectsToolStripMenuItem"
        Me.ArrangeObjectsToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.ArrangeObjectsToolStripMenuItem.Text = "Arrange Objects"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(217, 6)
        '
        'FilterByTypeToolStripMenuItem
        '
        Me.FilterByTypeToolStripMenuItem.Image = Global.Depence_2.My.Resources.Resources.Filter_16px
        Me.FilterByTypeToolStripMenuItem.Name = "FilterByTypeToolStripMenuItem"
        Me.FilterByTypeToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.FilterByTypeToolStripMenuItem.Text = "Filter Selection"
        '
        'ChangeModeToolStripMenuItem
        '
        Me.ChangeModeToolStripMenuItem.Name = "ChangeModeToolStripMenuItem"
        Me.ChangeModeToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.ChangeModeToolStripMenuItem.Text = "Change Mode"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(217, 6)
        '
        'AdvancedSettingsToolStripMenuItem
        '
        Me.AdvancedSettingsToolStripMenuItem.Name = "AdvancedSettingsToolStripMenuItem"
        Me.AdvancedSettingsToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.AdvancedSettingsToolStripMenuItem.Text = "Advanced Settings"
        '
        'AlphaImgButton4
        '
        Me.AlphaImgButton4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AlphaImgButton4.BackColor = System.Drawing.Color.Transparent
        Me.AlphaImgButton4.Image = Global.Depence_2.My.Resources.Resources.QuadViewSwitch
        Me.AlphaImgButton4.Location = New System.Drawing.Point(613, 3)
        Me.AlphaImgButton4.MouseDownColor = System.Drawing.Color.DarkCyan
        Me.AlphaImgButton4.MouseOverColor = System.Drawing.Color.Cyan
        Me.AlphaImgButton4.Name = "AlphaImgButton4"
        Me.AlphaImgButton4.Size = New System.Drawing.Size(16, 16)
        Me.AlphaImgButton4.TabIndex = 0
        '
        'ZoomToSelectedObjectsToolStripMenuItem
        '
        Me.ZoomToSelectedObjectsToolStripMenuItem.Name = "ZoomToSelectedObjectsToolStripMenuItem"
        Me.ZoomToSelectedObjectsToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.ZoomToSelectedObjectsToolStripMenuItem.Text = "Zoom to selected objects"
        '
        'TRenderViewControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.AlphaImgButton4)
        Me.Controls.Add(Me.cbLiveMode)
        Me.Controls.Add(Me.RenderPanel)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "TRenderViewControl"
        Me.Size = New System.Drawing.Size(641, 384)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ContextMenu_Object.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RenderPanel As System.Windows.Forms.Panel
    Friend WithEvents CameraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SceneCameraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditorCameraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ParallelViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PerspectiveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LeftToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RightToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FrontToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TopToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BottomToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IsometricToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DisplayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PhotorealisticToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CADRenderingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReloadShadersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents WireframeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RotationFocusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MouseCursorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectedObjectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CameraToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorldCenterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cbLiveMode As System.Windows.Forms.CheckBox
    Friend WithEvents EngineDebugToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewDebugToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlphaImgButton4 As DControls.AlphaImgButton
    Friend WithEvents ShowPrvToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenu_Object As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteObjectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DuplicateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DisconnectAllConnectionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddDistributorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WaterDistributorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LightDistributorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PowerDistributorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AutoConnectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ArrangeObjectsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResetParticlesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LinealToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupObjectsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UngroupObjectsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MoveToLayerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AdvancedSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VRRenderingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FullToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FitBackgroundImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateReflectionProbeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FilterByTypeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ResetCameraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LimitPickdistanceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChangeModeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateFixtureModuleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DestroyFixtureModuleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZoomToSelectedObjectsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
