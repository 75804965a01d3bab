<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmScreen_Hierachy
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <Global.System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmScreen_Hierachy))
        Me.TreeList = New DevExpress.XtraTreeList.TreeList()
        Me.TreeListColumn1 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteSelectedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupSelectedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DuplicateSelectedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExportToPackageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportFromPackageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportAnimationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportMaterialToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.AutoconnectFixturesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DisconnectSelectedFixturesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdateGroupCenterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.SceneGraphToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.RepositoryItemImageComboBox1 = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnAdd = New System.Windows.Forms.ToolStripDropDownButton()
        Me.GroupObjectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.Import3DModellToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AssetBuilderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FountainObjectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AirShooterObjectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZoomFountainObjectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FlameFountainObjectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ParticleEmitterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FXControllerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FireEmitterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ValveObjectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PumpObjectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WaterDistributorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MotorObjectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MoveMotorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PointlightToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.WheelObjectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ColorWheelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GoboWheelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EffectWheelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnimationWheelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VideoProjectorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LaserToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LaserLinkToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InternalLaserControlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeskDoughToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ModelAssetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnchorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HingeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DynamicsWheelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManualFramingShuttersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BarndoorsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DMXCameraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutoTriggerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MassToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChildFixtureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CubeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SphereToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CylinderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PlaneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DiscToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TubeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TrussToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StreightElementToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CircleElementToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AngleElementToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CornerElementToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LayherElementToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CircleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RectangleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SweepNurbsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoftNurbsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExtrudeNurbsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.AtmosphereToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ReflectionProbeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReflectionPlaneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CameraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CameraSelectorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AreaLightToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BillboardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OmnidirectionalLightToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PositionObjectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnDelete = New System.Windows.Forms.ToolStripButton()
        CType(Me.TreeList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemImageComboBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TreeList
        '
        Me.TreeList.Appearance.SelectedRow.BackColor = System.Drawing.SystemColors.ControlLight
        Me.TreeList.Appearance.SelectedRow.BorderColor = System.Drawing.SystemColors.Control
        Me.TreeList.Appearance.SelectedRow.Options.UseBackColor = True
        Me.TreeList.Appearance.SelectedRow.Options.UseBorderColor = True
        Me.TreeList.Columns.AddRange(New DevExpress.XtraTreeList.Columns.TreeListColumn() {Me.TreeListColumn1})
        Me.TreeList.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TreeList.CustomizationFormBounds = New System.Drawing.Rectangle(1294, 609, 250, 200)
        Me.TreeList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeList.KeyFieldName = "GUID"
        Me.TreeList.Location = New System.Drawing.Point(0, 25)
        Me.TreeList.Name = "TreeList"
        Me.TreeList.OptionsBehavior.EditorShowMode = DevExpress.XtraTreeList.TreeListEditorShowMode.DoubleClick
        Me.TreeList.OptionsBehavior.PopulateServiceColumns = True
        Me.TreeList.OptionsDragAndDrop.DragNodesMode = DevExpress.XtraTreeList.DragNodesMode.Multiple
        Me.TreeList.OptionsMenu.EnableNodeMenu = False
        Me.TreeList.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.TreeList.OptionsSelection.MultiSelect = True
        Me.TreeList.OptionsView.AnimationType = DevExpress.XtraTreeList.TreeListAnimationType.AnimateAllContent
        Me.TreeList.OptionsView.ShowHorzLines = False
        Me.TreeList.OptionsView.ShowIndicator = False
        Me.TreeList.OptionsView.ShowVertLines = False
        Me.TreeList.ParentFieldName = "ParentObjectGUID"
        Me.TreeList.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1, Me.RepositoryItemImageComboBox1})
        Me.TreeList.RootValue = Nothing
        Me.TreeList.SelectImageList = Me.ImageCollection1
        Me.TreeList.ShowButtonMode = DevExpress.XtraTreeList.ShowButtonModeEnum.ShowOnlyInEditor
        Me.TreeList.Size = New System.Drawing.Size(609, 418)
        Me.TreeList.TabIndex = 0
        Me.TreeList.Tag = "XC"
        '
        'TreeListColumn1
        '
        Me.TreeListColumn1.Caption = "Name"
        Me.TreeListColumn1.FieldName = "Name"
        Me.TreeListColumn1.MinWidth = 34
        Me.TreeListColumn1.Name = "TreeListColumn1"
        Me.TreeListColumn1.Visible = True
        Me.TreeListColumn1.VisibleIndex = 0
        Me.TreeListColumn1.Width = 166
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteSelectedToolStripMenuItem, Me.GroupSelectedToolStripMenuItem, Me.DuplicateSelectedToolStripMenuItem, Me.ToolStripMenuItem1, Me.ExportToPackageToolStripMenuItem, Me.ImportFromPackageToolStripMenuItem, Me.ImportAnimationToolStripMenuItem, Me.ExportMaterialToolStripMenuItem, Me.ToolStripMenuItem2, Me.AutoconnectFixturesToolStripMenuItem, Me.DisconnectSelectedFixturesToolStripMenuItem, Me.UpdateGroupCenterToolStripMenuItem, Me.ToolStripMenuItem5, Me.SceneGraphToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(225, 264)
        '
        'DeleteSelectedToolStripMenuItem
        '
        Me.DeleteSelectedToolStripMenuItem.Name = "DeleteSelectedToolStripMenuItem"
        Me.DeleteSelectedToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.DeleteSelectedToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.DeleteSelectedToolStripMenuItem.Text = "Delete Selected"
        '
        'GroupSelectedToolStripMenuItem
        '
        Me.GroupSelectedToolStripMenuItem.Name = "GroupSelectedToolStripMenuItem"
        Me.GroupSelectedToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.GroupSelectedToolStripMenuItem.Text = "Group Selected"
        '
        'DuplicateSelectedToolStripMenuItem
        '
        Me.DuplicateSelectedToolStripMenuItem.Name = "DuplicateSelectedToolStripMenuItem"
        Me.DuplicateSelectedToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.DuplicateSelectedToolStripMenuItem.Text = "Duplicate selected"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(221, 6)
        '
        'ExportToPackageToolStripMenuItem
        '
        Me.ExportToPackageToolStripMenuItem.Name = "ExportToPackageToolStripMenuItem"
        Me.ExportToPackageToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.ExportToPackageToolStripMenuItem.Text = "Export to Package..."
        '
        'ImportFromPackageToolStripMenuItem
        '
        Me.ImportFromPackageToolStripMenuItem.Name = "ImportFromPackageToolStripMenuItem"
        Me.ImportFromPackageToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.ImportFromPackageToolStripMenuItem.Text = "Import from Package..."
        '
        'ImportAnimationToolStripMenuItem
        '
        Me.ImportAnimationToolStripMenuItem.Name = "ImportAnimationToolStripMenuItem"
        Me.ImportAnimationToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.ImportAnimationToolStripMenuItem.Text = "Import Animation"
        '
        'ExportMaterialToolStripMenuItem
        '
        Me.ExportMaterialToolStripMenuItem.Name = "ExportMaterialToolStripMenuItem"
        Me.ExportMaterialToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.ExportMaterialToolStripMenuItem.Text = "Export Material..."
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(221, 6)
        '
        'AutoconnectFixturesToolStripMenuItem
        '
        Me.AutoconnectFixturesToolStripMenuItem.Name = "AutoconnectFixturesToolStripMenuItem"
        Me.AutoconnectFixturesToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.AutoconnectFixturesToolStripMenuItem.Text = "Autoconnect Fixtures"
        '
        'DisconnectSelectedFixturesToolStripMenuItem
        '
        Me.DisconnectSelectedFixturesToolStripMenuItem.Name = "DisconnectSelectedFixturesToolStripMenuItem"
        Me.DisconnectSelectedFixturesToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.DisconnectSelectedFixturesToolStripMenuItem.Text = "Disconnect Selected Fixtures"
        '
        'UpdateGroupCenterToolStripMenuItem
        '
        Me.UpdateGroupCenterToolStripMenuItem.Name = "UpdateGroupCenterToolStripMenuItem"
        Me.UpdateGroupCenterToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.UpdateGroupCenterToolStripMenuItem.Text = "Update Group Center"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(221, 6)
        '
        'SceneGraphToolStripMenuItem
        '
        Me.SceneGraphToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CutToolStripMenuItem, Me.PasteToolStripMenuItem})
        Me.SceneGraphToolStripMenuItem.Name = "SceneGraphToolStripMenuItem"
        Me.SceneGraphToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.SceneGraphToolStripMenuItem.Text = "Scene graph"
        '
        'CutToolStripMenuItem
        '
        Me.CutToolStripMenuItem.Name = "CutToolStripMenuItem"
        Me.CutToolStripMenuItem.Size = New System.Drawing.Size(102, 22)
        Me.CutToolStripMenuItem.Text = "Cut"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(102, 22)
        Me.PasteToolStripMenuItem.Text = "Paste"
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        '
        'RepositoryItemImageComboBox1
        '
        Me.RepositoryItemImageComboBox1.AutoHeight = False
        Me.RepositoryItemImageComboBox1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemImageComboBox1.Name = "RepositoryItemImageComboBox1"
        '
        'ImageCollection1
        '
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection1.Images.SetKeyName(0, "NullObject.png")
        Me.ImageCollection1.Images.SetKeyName(1, "MotorObject.png")
        Me.ImageCollection1.Images.SetKeyName(2, "Light.png")
        Me.ImageCollection1.Images.SetKeyName(3, "Atmosphere.png")
        Me.ImageCollection1.Images.SetKeyName(4, "3DModel.png")
        Me.ImageCollection1.Images.SetKeyName(5, "Fixture.png")
        Me.ImageCollection1.Images.SetKeyName(6, "Wheel.png")
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAdd, Me.btnDelete})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(609, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnAdd
        '
        Me.btnAdd.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GroupObjectToolStripMenuItem, Me.ToolStripSeparator5, Me.Import3DModellToolStripMenuItem, Me.AssetBuilderToolStripMenuItem, Me.CubeToolStripMenuItem, Me.SphereToolStripMenuItem, Me.CylinderToolStripMenuItem, Me.PlaneToolStripMenuItem, Me.DiscToolStripMenuItem, Me.TubeToolStripMenuItem, Me.TrussToolStripMenuItem, Me.SplineToolStripMenuItem, Me.SweepNurbsToolStripMenuItem, Me.LoftNurbsToolStripMenuItem, Me.ExtrudeNurbsToolStripMenuItem, Me.ToolStripSeparator2, Me.AtmosphereToolStripMenuItem, Me.ToolStripSeparator4, Me.ReflectionProbeToolStripMenuItem, Me.ReflectionPlaneToolStripMenuItem, Me.CameraToolStripMenuItem, Me.CameraSelectorToolStripMenuItem, Me.AreaLightToolStripMenuItem, Me.BillboardToolStripMenuItem, Me.OmnidirectionalLightToolStripMenuItem, Me.PositionObjectToolStripMenuItem})
        Me.btnAdd.Image = Global.Depence_2.My.Resources.Resources.Add_Icon_Bold
        Me.btnAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(58, 22)
        Me.btnAdd.Text = "Add"
        Me.btnAdd.ToolTipText = "Add a new Object to the Scene"
        '
        'GroupObjectToolStripMenuItem
        '
        Me.GroupObjectToolStripMenuItem.Image = Global.Depence_2.My.Resources.Resources.NullObject
        Me.GroupObjectToolStripMenuItem.Name = "GroupObjectToolStripMenuItem"
        Me.GroupObjectToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.GroupObjectToolStripMenuItem.Text = "Group Object"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(187, 6)
        '
        'Import3DModellToolStripMenuItem
        '
        Me.Import3DModellToolStripMenuItem.Image = Global.Depence_2.My.Resources.Resources._3DModel
        Me.Import3DModellToolStripMenuItem.Name = "Import3DModellToolStripMenuItem"
        Me.Import3DModellToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.Import3DModellToolStripMenuItem.Text = "Import 3D Model..."
        '
        'AssetBuilderToolStripMenuItem
        '
        Me.AssetBuilderToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FountainObjectToolStripMenuItem, Me.AirShooterObjectToolStripMenuItem, Me.ZoomFountainObjectToolStripMenuItem, Me.FlameFountainObjectToolStripMenuItem, Me.ParticleEmitterToolStripMenuItem, Me.FXControllerToolStripMenuItem, Me.FireEmitterToolStripMenuItem, Me.ValveObjectToolStripMenuItem, Me.PumpObjectToolStripMenuItem, Me.WaterDistributorToolStripMenuItem, Me.MotorObjectToolStripMenuItem, Me.MoveMotorToolStripMenuItem, Me.PointlightToolStripMenuItem, Me.ToolStripMenuItem3, Me.WheelObjectToolStripMenuItem, Me.VideoProjectorToolStripMenuItem, Me.LaserToolStripMenuItem, Me.LaserLinkToolStripMenuItem, Me.InternalLaserControlToolStripMenuItem, Me.DeskDoughToolStripMenuItem, Me.ToolStripMenuItem4, Me.ModelAssetToolStripMenuItem, Me.AnchorToolStripMenuItem, Me.HingeToolStripMenuItem, Me.DynamicsWheelToolStripMenuItem, Me.ManualFramingShuttersToolStripMenuItem, Me.BarndoorsToolStripMenuItem, Me.DMXCameraToolStripMenuItem, Me.AutoTriggerToolStripMenuItem, Me.MassToolStripMenuItem, Me.ChildFixtureToolStripMenuItem})
        Me.AssetBuilderToolStripMenuItem.Name = "AssetBuilderToolStripMenuItem"
        Me.AssetBuilderToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.AssetBuilderToolStripMenuItem.Text = "Asset Builder"
        '
        'FountainObjectToolStripMenuItem
        '
        Me.FountainObjectToolStripMenuItem.Image = Global.Depence_2.My.Resources.Resources.Obj_FountainObject_16px
        Me.FountainObjectToolStripMenuItem.Name = "FountainObjectToolStripMenuItem"
        Me.FountainObjectToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.FountainObjectToolStripMenuItem.Text = "Fountain Object"
        Me.FountainObjectToolStripMenuItem.ToolTipText = "Creates an controller object for particle emitters"
        '
        'AirShooterObjectToolStripMenuItem
        '
        Me.AirShooterObjectToolStripMenuItem.Name = "AirShooterObjectToolStripMenuItem"
        Me.AirShooterObjectToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.AirShooterObjectToolStripMenuItem.Text = "Air Shooter Object"
        '
        'ZoomFountainObjectToolStripMenuItem
        '
        Me.ZoomFountainObjectToolStripMenuItem.Name = "ZoomFountainObjectToolStripMenuItem"
        Me.ZoomFountainObjectToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.ZoomFountainObjectToolStripMenuItem.Text = "Zoom Fountain Object"
        '
        'FlameFountainObjectToolStripMenuItem
        '
        Me.FlameFountainObjectToolStripMenuItem.Name = "FlameFountainObjectToolStripMenuItem"
        Me.FlameFountainObjectToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.FlameFountainObjectToolStripMenuItem.Text = "Flame Fountain Object"
        '
        'ParticleEmitterToolStripMenuItem
        '
        Me.ParticleEmitterToolStripMenuItem.Image = Global.Depence_2.My.Resources.Resources.Obj_WaterEmitter_16px
        Me.ParticleEmitterToolStripMenuItem.Name = "ParticleEmitterToolStripMenuItem"
        Me.ParticleEmitterToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.ParticleEmitterToolStripMenuItem.Text = "Particle Emitter"
        Me.ParticleEmitterToolStripMenuItem.ToolTipText = "Creates a Water Particle Emitter"
        '
        'FXControllerToolStripMenuItem
        '
        Me.FXControllerToolStripMenuItem.Image = Global.Depence_2.My.Resources.Resources.Obj_FXController_16px
        Me.FXControllerToolStripMenuItem.Name = "FXControllerToolStripMenuItem"
        Me.FXControllerToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.FXControllerToolStripMenuItem.Text = "FX-Controller"
        Me.FXControllerToolStripMenuItem.ToolTipText = "Creates an FX-Controller for FX Particle Emitters"
        '
        'FireEmitterToolStripMenuItem
        '
        Me.FireEmitterToolStripMenuItem.Image = Global.Depence_2.My.Resources.Resources.Obj_FXEmitter_16px
        Me.FireEmitterToolStripMenuItem.Name = "FireEmitterToolStripMenuItem"
        Me.FireEmitterToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.FireEmitterToolStripMenuItem.Text = "FX Emitter"
        Me.FireEmitterToolStripMenuItem.ToolTipText = "Creates an FX-Particle Emitter"
        '
        'ValveObjectToolStripMenuItem
        '
        Me.ValveObjectToolStripMenuItem.Image = Global.Depence_2.My.Resources.Resources.Obj_Valve_16px
        Me.ValveObjectToolStripMenuItem.Name = "ValveObjectToolStripMenuItem"
        Me.ValveObjectToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.ValveObjectToolStripMenuItem.Text = "Valve Object"
        Me.ValveObjectToolStripMenuItem.ToolTipText = "Creates a Valve Object"
        '
        'PumpObjectToolStripMenuItem
        '
        Me.PumpObjectToolStripMenuItem.Image = Global.Depence_2.My.Resources.Resources.Obj_Pump_16px
        Me.PumpObjectToolStripMenuItem.Name = "PumpObjectToolStripMenuItem"
        Me.PumpObjectToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.PumpObjectToolStripMenuItem.Text = "Pump Object"
        Me.PumpObjectToolStripMenuItem.ToolTipText = "Creates a Pump Object"
        '
        'WaterDistributorToolStripMenuItem
        '
        Me.WaterDistributorToolStripMenuItem.Image = Global.Depence_2.My.Resources.Resources.Distributor_16
        Me.WaterDistributorToolStripMenuItem.Name = "WaterDistributorToolStripMenuItem"
        Me.WaterDistributorToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.WaterDistributorToolStripMenuItem.Text = "Water Distributor"
        Me.WaterDistributorToolStripMenuItem.ToolTipText = "Creates a Water Distributor to route I/Os"
        '
        'MotorObjectToolStripMenuItem
        '
        Me.MotorObjectToolStripMenuItem.Image = Global.Depence_2.My.Resources.Resources.Obj_MotorObject_16px
        Me.MotorObjectToolStripMenuItem.Name = "MotorObjectToolStripMenuItem"
        Me.MotorObjectToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.MotorObjectToolStripMenuItem.Text = "Rotation Motor"
        Me.MotorObjectToolStripMenuItem.ToolTipText = "Creates a Motor Object"
        '
        'MoveMotorToolStripMenuItem
        '
        Me.MoveMotorToolStripMenuItem.Image = Global.Depence_2.My.Resources.Resources.MoveMotor_16px
        Me.MoveMotorToolStripMenuItem.Name = "MoveMotorToolStripMenuItem"
        Me.MoveMotorToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.MoveMotorToolStripMenuItem.Text = "Move Motor"
        '
        'PointlightToolStripMenuItem
        '
        Me.PointlightToolStripMenuItem.Image = Global.Depence_2.My.Resources.Resources.Obj_Spotlight_16px
        Me.PointlightToolStripMenuItem.Name = "PointlightToolStripMenuItem"
        Me.PointlightToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.PointlightToolStripMenuItem.Text = "Spotlight"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(204, 6)
        '
        'WheelObjectToolStripMenuItem
        '
        Me.WheelObjectToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ColorWheelToolStripMenuItem, Me.GoboWheelToolStripMenuItem, Me.EffectWheelToolStripMenuItem, Me.AnimationWheelToolStripMenuItem})
        Me.WheelObjectToolStripMenuItem.Name = "WheelObjectToolStripMenuItem"
        Me.WheelObjectToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.WheelObjectToolStripMenuItem.Text = "Wheel Object"
        '
        'ColorWheelToolStripMenuItem
        '
        Me.ColorWheelToolStripMenuItem.Image = Global.Depence_2.My.Resources.Resources.Obj_Wheel_16px
        Me.ColorWheelToolStripMenuItem.Name = "ColorWheelToolStripMenuItem"
        Me.ColorWheelToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.ColorWheelToolStripMenuItem.Text = "Color Wheel"
        '
        'GoboWheelToolStripMenuItem
        '
        Me.GoboWheelToolStripMenuItem.Image = CType(resources.GetObject("GoboWheelToolStripMenuItem.Image"), System.Drawing.Image)
        Me.GoboWheelToolStripMenuItem.Name = "GoboWheelToolStripMenuItem"
        Me.GoboWheelToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.GoboWheelToolStripMenuItem.Text = "Gobo Wheel"
        '
        'EffectWheelToolStripMenuItem
        '
        Me.EffectWheelToolStripMenuItem.Image = CType(resources.GetObject("EffectWheelToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EffectWheelToolStripMenuItem.Name = "EffectWheelToolStripMenuItem"
        Me.EffectWheelToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.EffectWheelToolStripMenuItem.Text = "Effect Wheel"
        '
        'AnimationWheelToolStripMenuItem
        '
        Me.AnimationWheelToolStripMenuItem.Image = CType(resources.GetObject("AnimationWheelToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AnimationWheelToolStripMenuItem.Name = "AnimationWheelToolStripMenuItem"
        Me.AnimationWheelToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.AnimationWheelToolStripMenuItem.Text = "Animation Wheel"
        '
        'VideoProjectorToolStripMenuItem
        '
        Me.VideoProjectorToolStripMenuItem.Image = Global.Depence_2.My.Resources.Resources.Obj_VideoProjector_16px
        Me.VideoProjectorToolStripMenuItem.Name = "VideoProjectorToolStripMenuItem"
        Me.VideoProjectorToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.VideoProjectorToolStripMenuItem.Text = "Video Projector"
        '
        'LaserToolStripMenuItem
        '
        Me.LaserToolStripMenuItem.Image = Global.Depence_2.My.Resources.Resources.Obj_Laser_16px
        Me.LaserToolStripMenuItem.Name = "LaserToolStripMenuItem"
        Me.LaserToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.LaserToolStripMenuItem.Text = "Laser"
        '
        'LaserLinkToolStripMenuItem
        '
        Me.LaserLinkToolStripMenuItem.Name = "LaserLinkToolStripMenuItem"
        Me.LaserLinkToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.LaserLinkToolStripMenuItem.Text = "LaserLink"
        '
        'InternalLaserControlToolStripMenuItem
        '
        Me.InternalLaserControlToolStripMenuItem.Name = "InternalLaserControlToolStripMenuItem"
        Me.InternalLaserControlToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.InternalLaserControlToolStripMenuItem.Text = "Internal Laser Control"
        '
        'DeskDoughToolStripMenuItem
        '
        Me.DeskDoughToolStripMenuItem.Name = "DeskDoughToolStripMenuItem"
        Me.DeskDoughToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.DeskDoughToolStripMenuItem.Text = "DeskDough"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(204, 6)
        '
        'ModelAssetToolStripMenuItem
        '
        Me.ModelAssetToolStripMenuItem.Image = Global.Depence_2.My.Resources.Resources.Obj_ModelAsset_16px
        Me.ModelAssetToolStripMenuItem.Name = "ModelAssetToolStripMenuItem"
        Me.ModelAssetToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.ModelAssetToolStripMenuItem.Text = "Model Asset"
        Me.ModelAssetToolStripMenuItem.ToolTipText = "Creates the Top Object for a Model Asset"
        '
        'AnchorToolStripMenuItem
        '
        Me.AnchorToolStripMenuItem.Name = "AnchorToolStripMenuItem"
        Me.AnchorToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.AnchorToolStripMenuItem.Text = "Child Anchor"
        Me.AnchorToolStripMenuItem.ToolTipText = "Creates a Child Anchor fixture offering Drag Drop Options"
        '
        'HingeToolStripMenuItem
        '
        Me.HingeToolStripMenuItem.Name = "HingeToolStripMenuItem"
        Me.HingeToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.HingeToolStripMenuItem.Text = "Hinge"
        Me.HingeToolStripMenuItem.ToolTipText = "Creates Hinges Axis for Hottracking"
        '
        'DynamicsWheelToolStripMenuItem
        '
        Me.DynamicsWheelToolStripMenuItem.Name = "DynamicsWheelToolStripMenuItem"
        Me.DynamicsWheelToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.DynamicsWheelToolStripMenuItem.Text = "Dynamics Wheel"
        Me.DynamicsWheelToolStripMenuItem.ToolTipText = "Creates a IK dynamics wheel object for automatic rotation on movement"
        '
        'ManualFramingShuttersToolStripMenuItem
        '
        Me.ManualFramingShuttersToolStripMenuItem.Image = Global.Depence_2.My.Resources.Resources.Obj_ManualFramingShutters_16px
        Me.ManualFramingShuttersToolStripMenuItem.Name = "ManualFramingShuttersToolStripMenuItem"
        Me.ManualFramingShuttersToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.ManualFramingShuttersToolStripMenuItem.Text = "Manual Framing Shutters"
        '
        'BarndoorsToolStripMenuItem
        '
        Me.BarndoorsToolStripMenuItem.Image = Global.Depence_2.My.Resources.Resources.Obj_Barndoors_16px
        Me.BarndoorsToolStripMenuItem.Name = "BarndoorsToolStripMenuItem"
        Me.BarndoorsToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.BarndoorsToolStripMenuItem.Text = "Barndoors"
        '
        'DMXCameraToolStripMenuItem
        '
        Me.DMXCameraToolStripMenuItem.Image = Global.Depence_2.My.Resources.Resources.Obj_DMXCamera_16px
        Me.DMXCameraToolStripMenuItem.Name = "DMXCameraToolStripMenuItem"
        Me.DMXCameraToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.DMXCameraToolStripMenuItem.Text = "DMX Camera"
        '
        'AutoTriggerToolStripMenuItem
        '
        Me.AutoTriggerToolStripMenuItem.Name = "AutoTriggerToolStripMenuItem"
        Me.AutoTriggerToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.AutoTriggerToolStripMenuItem.Text = "Auto Trigger"
        '
        'MassToolStripMenuItem
        '
        Me.MassToolStripMenuItem.Image = Global.Depence_2.My.Resources.Resources.Obj_MassCrowd_16px
        Me.MassToolStripMenuItem.Name = "MassToolStripMenuItem"
        Me.MassToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.MassToolStripMenuItem.Text = "Mass Crowd"
        '
        'ChildFixtureToolStripMenuItem
        '
        Me.ChildFixtureToolStripMenuItem.Image = Global.Depence_2.My.Resources.Resources.Obj_Fixture_Generic_16px
        Me.ChildFixtureToolStripMenuItem.Name = "ChildFixtureToolStripMenuItem"
        Me.ChildFixtureToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.ChildFixtureToolStripMenuItem.Text = "Child Fixture"
        '
        'CubeToolStripMenuItem
        '
        Me.CubeToolStripMenuItem.Image = Global.Depence_2.My.Resources.Resources.Cube
        Me.CubeToolStripMenuItem.Name = "CubeToolStripMenuItem"
        Me.CubeToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.CubeToolStripMenuItem.Text = "Cube"
        '
        'SphereToolStripMenuItem
        '
        Me.SphereToolStripMenuItem.Image = Global.Depence_2.My.Resources.Resources.Sphere
        Me.SphereToolStripMenuItem.Name = "SphereToolStripMenuItem"
        Me.SphereToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.SphereToolStripMenuItem.Text = "Sphere"
        '
        'CylinderToolStripMenuItem
        '
        Me.CylinderToolStripMenuItem.Image = Global.Depence_2.My.Resources.Resources.Cylinder
        Me.CylinderToolStripMenuItem.Name = "CylinderToolStripMenuItem"
        Me.CylinderToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.CylinderToolStripMenuItem.Text = "Cylinder"
        '
        'PlaneToolStripMenuItem
        '
        Me.PlaneToolStripMenuItem.Image = Global.Depence_2.My.Resources.Resources.Plane
        Me.PlaneToolStripMenuItem.Name = "PlaneToolStripMenuItem"
        Me.PlaneToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.PlaneToolStripMenuItem.Text = "Plane"
        '
        'DiscToolStripMenuItem
        '
        Me.DiscToolStripMenuItem.Image = Global.Depence_2.My.Resources.Resources.Disc
        Me.DiscToolStripMenuItem.Name = "DiscToolStripMenuItem"
        Me.DiscToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.DiscToolStripMenuItem.Text = "Disc"
        '
        'TubeToolStripMenuItem
        '
        Me.TubeToolStripMenuItem.Image = Global.Depence_2.My.Resources.Resources.Tube
        Me.TubeToolStripMenuItem.Name = "TubeToolStripMenuItem"
        Me.TubeToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.TubeToolStripMenuItem.Text = "Tube"
        '
        'TrussToolStripMenuItem
        '
        Me.TrussToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StreightElementToolStripMenuItem, Me.CircleElementToolStripMenuItem, Me.AngleElementToolStripMenuItem, Me.CornerElementToolStripMenuItem, Me.LayherElementToolStripMenuItem})
        Me.TrussToolStripMenuItem.Image = Global.Depence_2.My.Resources.Resources.Truss
        Me.TrussToolStripMenuItem.Name = "TrussToolStripMenuItem"
        Me.TrussToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.TrussToolStripMenuItem.Text = "Truss"
        '
        'StreightElementToolStripMenuItem
        '
        Me.StreightElementToolStripMenuItem.Name = "StreightElementToolStripMenuItem"
        Me.StreightElementToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.StreightElementToolStripMenuItem.Text = "Streight Element"
        '
        'CircleElementToolStripMenuItem
        '
        Me.CircleElementToolStripMenuItem.Name = "CircleElementToolStripMenuItem"
        Me.CircleElementToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.CircleElementToolStripMenuItem.Text = "Circle Element"
        '
        'AngleElementToolStripMenuItem
        '
        Me.AngleElementToolStripMenuItem.Name = "AngleElementToolStripMenuItem"
        Me.AngleElementToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.AngleElementToolStripMenuItem.Text = "Angle Element"
        '
        'CornerElementToolStripMenuItem
        '
        Me.CornerElementToolStripMenuItem.Name = "CornerElementToolStripMenuItem"
        Me.CornerElementToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.CornerElementToolStripMenuItem.Text = "Corner Element"
        '
        'LayherElementToolStripMenuItem
        '
        Me.LayherElementToolStripMenuItem.Name = "LayherElementToolStripMenuItem"
        Me.LayherElementToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.LayherElementToolStripMenuItem.Text = "Layher Element"
        '
        'SplineToolStripMenuItem
        '
        Me.SplineToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CircleToolStripMenuItem, Me.RectangleToolStripMenuItem, Me.StarToolStripMenuItem})
        Me.SplineToolStripMenuItem.Name = "SplineToolStripMenuItem"
        Me.SplineToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.SplineToolStripMenuItem.Text = "Spline"
        Me.SplineToolStripMenuItem.Visible = False
        '
        'CircleToolStripMenuItem
        '
        Me.CircleToolStripMenuItem.Name = "CircleToolStripMenuItem"
        Me.CircleToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.CircleToolStripMenuItem.Text = "Circle"
        '
        'RectangleToolStripMenuItem
        '
        Me.RectangleToolStripMenuItem.Name = "RectangleToolStripMenuItem"
        Me.RectangleToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.RectangleToolStripMenuItem.Text = "Rectangle"
        '
        'StarToolStripMenuItem
        '
        Me.StarToolStripMenuItem.Name = "StarToolStripMenuItem"
        Me.StarToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.StarToolStripMenuItem.Text = "Star"
        '
        'SweepNurbsToolStripMenuItem
        '
        Me.SweepNurbsToolStripMenuItem.Name = "SweepNurbsToolStripMenuItem"
        Me.SweepNurbsToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.SweepNurbsToolStripMenuItem.Text = "SweepNurbs"
        '
        'LoftNurbsToolStripMenuItem
        '
        Me.LoftNurbsToolStripMenuItem.Name = "LoftNurbsToolStripMenuItem"
        Me.LoftNurbsToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.LoftNurbsToolStripMenuItem.Text = "LoftNurbs"
        '
        'ExtrudeNurbsToolStripMenuItem
        '
        Me.ExtrudeNurbsToolStripMenuItem.Name = "ExtrudeNurbsToolStripMenuItem"
        Me.ExtrudeNurbsToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.ExtrudeNurbsToolStripMenuItem.Text = "ExtrudeNurbs"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(187, 6)
        '
        'AtmosphereToolStripMenuItem
        '
        Me.AtmosphereToolStripMenuItem.Image = Global.Depence_2.My.Resources.Resources.Obj_Atmosphere_16px
        Me.AtmosphereToolStripMenuItem.Name = "AtmosphereToolStripMenuItem"
        Me.AtmosphereToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.AtmosphereToolStripMenuItem.Text = "Atmosphere"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(187, 6)
        '
        'ReflectionProbeToolStripMenuItem
        '
        Me.ReflectionProbeToolStripMenuItem.Name = "ReflectionProbeToolStripMenuItem"
        Me.ReflectionProbeToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.ReflectionProbeToolStripMenuItem.Text = "Reflection Probe"
        '
        'ReflectionPlaneToolStripMenuItem
        '
        Me.ReflectionPlaneToolStripMenuItem.Name = "ReflectionPlaneToolStripMenuItem"
        Me.ReflectionPlaneToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.ReflectionPlaneToolStripMenuItem.Text = "Reflection Plane"
        '
        'CameraToolStripMenuItem
        '
        Me.CameraToolStripMenuItem.Image = Global.Depence_2.My.Resources.Resources.Obj_Camera_16px
        Me.CameraToolStripMenuItem.Name = "CameraToolStripMenuItem"
        Me.CameraToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.CameraToolStripMenuItem.Text = "Camera"
        '
        'CameraSelectorToolStripMenuItem
        '
        Me.CameraSelectorToolStripMenuItem.Image = Global.Depence_2.My.Resources.Resources.Obj_Stage_16px
        Me.CameraSelectorToolStripMenuItem.Name = "CameraSelectorToolStripMenuItem"
        Me.CameraSelectorToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.CameraSelectorToolStripMenuItem.Text = "Camera Selector"
        '
        'AreaLightToolStripMenuItem
        '
        Me.AreaLightToolStripMenuItem.Name = "AreaLightToolStripMenuItem"
        Me.AreaLightToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.AreaLightToolStripMenuItem.Text = "Area Light"
        '
        'BillboardToolStripMenuItem
        '
        Me.BillboardToolStripMenuItem.Image = Global.Depence_2.My.Resources.Resources.Obj_Billboard_16px
        Me.BillboardToolStripMenuItem.Name = "BillboardToolStripMenuItem"
        Me.BillboardToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.BillboardToolStripMenuItem.Text = "Billboard"
        '
        'OmnidirectionalLightToolStripMenuItem
        '
        Me.OmnidirectionalLightToolStripMenuItem.Image = Global.Depence_2.My.Resources.Resources.Obj_Light_16px
        Me.OmnidirectionalLightToolStripMenuItem.Name = "OmnidirectionalLightToolStripMenuItem"
        Me.OmnidirectionalLightToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.OmnidirectionalLightToolStripMenuItem.Text = "Omnidirectional Light"
        '
        'PositionObjectToolStripMenuItem
        '
        Me.PositionObjectToolStripMenuItem.Name = "PositionObjectToolStripMenuItem"
        Me.PositionObjectToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.PositionObjectToolStripMenuItem.Text = "Position Object"
        '
        'btnDelete
        '
        Me.btnDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDelete.Image = Global.Depence_2.My.Resources.Resources.delete
        Me.btnDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(23, 22)
        Me.btnDelete.Text = "-"
        Me.btnDelete.ToolTipText = "Delete the selected object(s)"
        '
        'frmScreen_Hierachy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(609, 443)
        Me.Controls.Add(Me.TreeList)
        Me.Controls.Add(Me.ToolStrip1)
        Me.DockAreas = CType((WeifenLuo.WinFormsUI.Docking.DockAreas.Float Or WeifenLuo.WinFormsUI.Docking.DockAreas.Document), WeifenLuo.WinFormsUI.Docking.DockAreas)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HideOnClose = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmScreen_Hierachy"
        Me.Tag = "XC"
        Me.Text = "3D Hierarchy"
        CType(Me.TreeList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemImageComboBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TreeList As DevExpress.XtraTreeList.TreeList
    Friend WithEvents TreeListColumn1 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemImageComboBox1 As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents DeleteSelectedToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GroupSelectedToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents btnAdd As ToolStripDropDownButton
    Friend WithEvents Import3DModellToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CubeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SphereToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CylinderToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PlaneToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents AtmosphereToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents btnDelete As ToolStripButton
    Friend WithEvents GroupObjectToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents ExportToPackageToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ImportFromPackageToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DuplicateSelectedToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents ExportMaterialToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As ToolStripSeparator
    Friend WithEvents AutoconnectFixturesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DisconnectSelectedFixturesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DiscToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TrussToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SplineToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CircleToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RectangleToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents StarToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SweepNurbsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LoftNurbsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ExtrudeNurbsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents StreightElementToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CircleElementToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AngleElementToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CornerElementToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LayherElementToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ReflectionProbeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CameraToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ImportAnimationToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AssetBuilderToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AnchorToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents WheelObjectToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ColorWheelToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GoboWheelToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EffectWheelToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AnimationWheelToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FountainObjectToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ParticleEmitterToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FXControllerToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FireEmitterToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ValveObjectToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PumpObjectToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents WaterDistributorToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MotorObjectToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As ToolStripSeparator
    Friend WithEvents VideoProjectorToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LaserToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As ToolStripSeparator
    Friend WithEvents ModelAssetToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents HingeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DynamicsWheelToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ReflectionPlaneToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ZoomFountainObjectToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FlameFountainObjectToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents UpdateGroupCenterToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MoveMotorToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PointlightToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AirShooterObjectToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TubeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LaserLinkToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AreaLightToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AutoTriggerToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As ToolStripSeparator
    Friend WithEvents SceneGraphToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CutToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BillboardToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OmnidirectionalLightToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ManualFramingShuttersToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DMXCameraToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents InternalLaserControlToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PositionObjectToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MassToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DeskDoughToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CameraSelectorToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BarndoorsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ChildFixtureToolStripMenuItem As ToolStripMenuItem
End Class
