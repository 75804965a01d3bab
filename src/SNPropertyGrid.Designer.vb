<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SNPropertyGrid
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject7 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject8 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions3 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject9 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject10 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject11 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject12 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions4 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject13 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject14 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject15 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject16 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions5 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject17 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject18 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject19 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject20 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions6 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject21 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject22 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject23 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject24 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.Grid = New DevExpress.XtraVerticalGrid.PropertyGridControl()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.Photometric_ButtonEdit = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.TexturePool_ButtonEdit = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.ConnectorSelection = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.RepositoryItemColorPickEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemColorPickEdit()
        Me.ListItemSelect = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.RepositoryItemColorEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemColorEdit()
        Me.VideoSourceEdit = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.Geocorrection_ButtonEdit = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.FixtureModeSelect = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.NozzleCharacter_ButtonEdit = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.ShowContentSelector_ButtonEdit = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.SceneGraphObjectEdit = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.ProfileEditorEdit = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.UVMappingButton = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.DMXMatrixTextureEditor = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.PositionSourceEdit = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.CameraSourceEdit = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.GenericButtonEditor = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.btnOpenParameterOrderEditor = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Photometric_ButtonEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TexturePool_ButtonEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ConnectorSelection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemColorPickEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ListItemSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemColorEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VideoSourceEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Geocorrection_ButtonEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FixtureModeSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NozzleCharacter_ButtonEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShowContentSelector_ButtonEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SceneGraphObjectEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProfileEditorEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UVMappingButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DMXMatrixTextureEditor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PositionSourceEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CameraSourceEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GenericButtonEditor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnOpenParameterOrderEditor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Grid
        '
        Me.Grid.AllowDrop = True
        Me.Grid.Appearance.BandBorder.Font = New System.Drawing.Font("Source Sans Pro", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Grid.Appearance.BandBorder.Options.UseFont = True
        Me.Grid.Appearance.Category.Font = New System.Drawing.Font("Source Sans Pro", 8.999999!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Grid.Appearance.Category.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Grid.Appearance.Category.Options.UseFont = True
        Me.Grid.Appearance.Category.Options.UseForeColor = True
        Me.Grid.Appearance.CategoryExpandButton.Font = New System.Drawing.Font("Source Sans Pro", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Grid.Appearance.CategoryExpandButton.Options.UseFont = True
        Me.Grid.Appearance.DisabledRecordValue.Font = New System.Drawing.Font("Source Sans Pro", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Grid.Appearance.DisabledRecordValue.Options.UseFont = True
        Me.Grid.Appearance.DisabledRow.Font = New System.Drawing.Font("Source Sans Pro", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Grid.Appearance.DisabledRow.Options.UseFont = True
        Me.Grid.Appearance.Empty.BackColor = System.Drawing.SystemColors.Control
        Me.Grid.Appearance.Empty.Font = New System.Drawing.Font("Source Sans Pro", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Grid.Appearance.Empty.Options.UseBackColor = True
        Me.Grid.Appearance.Empty.Options.UseFont = True
        Me.Grid.Appearance.ExpandButton.Font = New System.Drawing.Font("Source Sans Pro", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Grid.Appearance.ExpandButton.Options.UseFont = True
        Me.Grid.Appearance.FixedLine.Font = New System.Drawing.Font("Source Sans Pro", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Grid.Appearance.FixedLine.Options.UseFont = True
        Me.Grid.Appearance.FocusedCell.Font = New System.Drawing.Font("Source Sans Pro", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Grid.Appearance.FocusedCell.Options.UseFont = True
        Me.Grid.Appearance.FocusedRecord.Font = New System.Drawing.Font("Source Sans Pro", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Grid.Appearance.FocusedRecord.Options.UseFont = True
        Me.Grid.Appearance.FocusedRow.BackColor = System.Drawing.SystemColors.Control
        Me.Grid.Appearance.FocusedRow.Font = New System.Drawing.Font("Source Sans Pro", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Grid.Appearance.FocusedRow.Options.UseBackColor = True
        Me.Grid.Appearance.FocusedRow.Options.UseFont = True
        Me.Grid.Appearance.HideSelectionRow.Font = New System.Drawing.Font("Source Sans Pro", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Grid.Appearance.HideSelectionRow.Options.UseFont = True
        Me.Grid.Appearance.HorzLine.Font = New System.Drawing.Font("Source Sans Pro", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Grid.Appearance.HorzLine.Options.UseFont = True
        Me.Grid.Appearance.ModifiedRecordValue.Font = New System.Drawing.Font("Source Sans Pro", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Grid.Appearance.ModifiedRecordValue.Options.UseFont = True
        Me.Grid.Appearance.ModifiedRow.Font = New System.Drawing.Font("Source Sans Pro", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Grid.Appearance.ModifiedRow.Options.UseFont = True
        Me.Grid.Appearance.PressedRow.Font = New System.Drawing.Font("Source Sans Pro", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Grid.Appearance.PressedRow.Options.UseFont = True
        Me.Grid.Appearance.ReadOnlyRecordValue.Font = New System.Drawing.Font("Source Sans Pro", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Grid.Appearance.ReadOnlyRecordValue.ForeColor = System.Drawing.Color.White
        Me.Grid.Appearance.ReadOnlyRecordValue.Options.UseFont = True
        Me.Grid.Appearance.ReadOnlyRecordValue.Options.UseForeColor = True
        Me.Grid.Appearance.ReadOnlyRow.BackColor = System.Drawing.SystemColors.Control
        Me.Grid.Appearance.ReadOnlyRow.Font = New System.Drawing.Font("Source Sans Pro", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Grid.Appearance.ReadOnlyRow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Grid.Appearance.ReadOnlyRow.Options.UseBackColor = True
        Me.Grid.Appearance.ReadOnlyRow.Options.UseFont = True
        Me.Grid.Appearance.ReadOnlyRow.Options.UseForeColor = True
        Me.Grid.Appearance.RecordValue.BackColor = System.Drawing.SystemColors.Control
        Me.Grid.Appearance.RecordValue.Font = New System.Drawing.Font("Source Sans Pro", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Grid.Appearance.RecordValue.Options.UseBackColor = True
        Me.Grid.Appearance.RecordValue.Options.UseFont = True
        Me.Grid.Appearance.RowHeaderPanel.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Grid.Appearance.RowHeaderPanel.Font = New System.Drawing.Font("Source Sans Pro", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Grid.Appearance.RowHeaderPanel.Options.UseBackColor = True
        Me.Grid.Appearance.RowHeaderPanel.Options.UseFont = True
        Me.Grid.Appearance.SelectedCategory.Font = New System.Drawing.Font("Source Sans Pro", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Grid.Appearance.SelectedCategory.Options.UseFont = True
        Me.Grid.Appearance.SelectedCell.Font = New System.Drawing.Font("Source Sans Pro", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Grid.Appearance.SelectedCell.Options.UseFont = True
        Me.Grid.Appearance.SelectedRecord.BackColor = System.Drawing.SystemColors.Control
        Me.Grid.Appearance.SelectedRecord.Font = New System.Drawing.Font("Source Sans Pro", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Grid.Appearance.SelectedRecord.Options.UseBackColor = True
        Me.Grid.Appearance.SelectedRecord.Options.UseFont = True
        Me.Grid.Appearance.SelectedRow.BackColor = System.Drawing.SystemColors.Control
        Me.Grid.Appearance.SelectedRow.Font = New System.Drawing.Font("Source Sans Pro", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Grid.Appearance.SelectedRow.Options.UseBackColor = True
        Me.Grid.Appearance.SelectedRow.Options.UseFont = True
        Me.Grid.Appearance.VertLine.Font = New System.Drawing.Font("Source Sans Pro", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Grid.Appearance.VertLine.Options.UseFont = True
        Me.Grid.BandsInterval = 1
        Me.Grid.DefaultEditors.AddRange(New DevExpress.XtraVerticalGrid.Rows.DefaultEditor() {New DevExpress.XtraVerticalGrid.Rows.DefaultEditor(GetType(Boolean), Me.RepositoryItemCheckEdit1)})
        Me.Grid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grid.Font = New System.Drawing.Font("Source Sans Pro", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Grid.Location = New System.Drawing.Point(0, 0)
        Me.Grid.Name = "Grid"
        Me.Grid.OptionsBehavior.AllowAnimatedScrolling = False
        Me.Grid.OptionsBehavior.ResizeRowHeaders = False
        Me.Grid.OptionsBehavior.ResizeRowValues = False
        Me.Grid.OptionsView.MinRowAutoHeight = 20
        Me.Grid.OptionsView.ShowFocusedFrame = False
        Me.Grid.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1, Me.Photometric_ButtonEdit, Me.TexturePool_ButtonEdit, Me.ConnectorSelection, Me.RepositoryItemColorPickEdit1, Me.ListItemSelect, Me.RepositoryItemColorEdit1, Me.VideoSourceEdit, Me.Geocorrection_ButtonEdit, Me.FixtureModeSelect, Me.NozzleCharacter_ButtonEdit, Me.ShowContentSelector_ButtonEdit, Me.SceneGraphObjectEdit, Me.ProfileEditorEdit, Me.UVMappingButton, Me.DMXMatrixTextureEditor, Me.PositionSourceEdit, Me.CameraSourceEdit, Me.GenericButtonEditor, Me.btnOpenParameterOrderEditor})
        Me.Grid.Size = New System.Drawing.Size(320, 474)
        Me.Grid.TabIndex = 0
        Me.Grid.Tag = "XC"
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.Caption = ""
        Me.RepositoryItemCheckEdit1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.RepositoryItemCheckEdit1.DisplayValueChecked = "Enabled"
        Me.RepositoryItemCheckEdit1.DisplayValueUnchecked = "Disabled"
        Me.RepositoryItemCheckEdit1.GlyphAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        '
        'Photometric_ButtonEdit
        '
        Me.Photometric_ButtonEdit.AutoHeight = False
        Me.Photometric_ButtonEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Edit...", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.Photometric_ButtonEdit.Name = "Photometric_ButtonEdit"
        Me.Photometric_ButtonEdit.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'TexturePool_ButtonEdit
        '
        Me.TexturePool_ButtonEdit.AutoHeight = False
        Me.TexturePool_ButtonEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete), New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TexturePool_ButtonEdit.Name = "TexturePool_ButtonEdit"
        Me.TexturePool_ButtonEdit.ReadOnly = True
        '
        'ConnectorSelection
        '
        Me.ConnectorSelection.AutoHeight = False
        Me.ConnectorSelection.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Close, "", -1, True, True, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "Remove", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.ConnectorSelection.Name = "ConnectorSelection"
        '
        'RepositoryItemColorPickEdit1
        '
        Me.RepositoryItemColorPickEdit1.AutoHeight = False
        Me.RepositoryItemColorPickEdit1.AutomaticColor = System.Drawing.Color.Black
        Me.RepositoryItemColorPickEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemColorPickEdit1.Name = "RepositoryItemColorPickEdit1"
        Me.RepositoryItemColorPickEdit1.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        '
        'ListItemSelect
        '
        Me.ListItemSelect.AutoHeight = False
        Me.ListItemSelect.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ListItemSelect.Name = "ListItemSelect"
        Me.ListItemSelect.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'RepositoryItemColorEdit1
        '
        Me.RepositoryItemColorEdit1.AutoHeight = False
        Me.RepositoryItemColorEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemColorEdit1.Name = "RepositoryItemColorEdit1"
        '
        'VideoSourceEdit
        '
        Me.VideoSourceEdit.AutoHeight = False
        Me.VideoSourceEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.VideoSourceEdit.Name = "VideoSourceEdit"
        Me.VideoSourceEdit.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'Geocorrection_ButtonEdit
        '
        Me.Geocorrection_ButtonEdit.AutoHeight = False
        Me.Geocorrection_ButtonEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Edit Keystone / Softedge...", -1, True, True, False, EditorButtonImageOptions3, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, SerializableAppearanceObject12, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.Geocorrection_ButtonEdit.Name = "Geocorrection_ButtonEdit"
        Me.Geocorrection_ButtonEdit.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'FixtureModeSelect
        '
        Me.FixtureModeSelect.AutoHeight = False
        Me.FixtureModeSelect.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.FixtureModeSelect.Name = "FixtureModeSelect"
        Me.FixtureModeSelect.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'NozzleCharacter_ButtonEdit
        '
        Me.NozzleCharacter_ButtonEdit.AutoHeight = False
        Me.NozzleCharacter_ButtonEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Edit Characteristics...", -1, True, True, False, EditorButtonImageOptions4, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject13, SerializableAppearanceObject14, SerializableAppearanceObject15, SerializableAppearanceObject16, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.NozzleCharacter_ButtonEdit.Name = "NozzleCharacter_ButtonEdit"
        Me.NozzleCharacter_ButtonEdit.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'ShowContentSelector_ButtonEdit
        '
        Me.ShowContentSelector_ButtonEdit.AutoHeight = False
        Me.ShowContentSelector_ButtonEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ShowContentSelector_ButtonEdit.Name = "ShowContentSelector_ButtonEdit"
        Me.ShowContentSelector_ButtonEdit.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'SceneGraphObjectEdit
        '
        Me.SceneGraphObjectEdit.AutoHeight = False
        Me.SceneGraphObjectEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.SceneGraphObjectEdit.Name = "SceneGraphObjectEdit"
        Me.SceneGraphObjectEdit.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'ProfileEditorEdit
        '
        Me.ProfileEditorEdit.AutoHeight = False
        Me.ProfileEditorEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Edit Profile...", -1, True, True, False, EditorButtonImageOptions5, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject17, SerializableAppearanceObject18, SerializableAppearanceObject19, SerializableAppearanceObject20, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.ProfileEditorEdit.Name = "ProfileEditorEdit"
        Me.ProfileEditorEdit.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'UVMappingButton
        '
        Me.UVMappingButton.AutoHeight = False
        Me.UVMappingButton.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "UV Mapping..", -1, True, True, False, EditorButtonImageOptions6, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject21, SerializableAppearanceObject22, SerializableAppearanceObject23, SerializableAppearanceObject24, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.UVMappingButton.Name = "UVMappingButton"
        Me.UVMappingButton.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'DMXMatrixTextureEditor
        '
        Me.DMXMatrixTextureEditor.AutoHeight = False
        Me.DMXMatrixTextureEditor.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete), New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.DMXMatrixTextureEditor.Name = "DMXMatrixTextureEditor"
        Me.DMXMatrixTextureEditor.ReadOnly = True
        '
        'PositionSourceEdit
        '
        Me.PositionSourceEdit.AutoHeight = False
        Me.PositionSourceEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.PositionSourceEdit.Name = "PositionSourceEdit"
        '
        'CameraSourceEdit
        '
        Me.CameraSourceEdit.AutoHeight = False
        Me.CameraSourceEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CameraSourceEdit.Name = "CameraSourceEdit"
        '
        'GenericButtonEditor
        '
        Me.GenericButtonEditor.AutoHeight = False
        Me.GenericButtonEditor.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.GenericButtonEditor.Name = "GenericButtonEditor"
        Me.GenericButtonEditor.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'btnOpenParameterOrderEditor
        '
        Me.btnOpenParameterOrderEditor.AutoHeight = False
        Me.btnOpenParameterOrderEditor.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.btnOpenParameterOrderEditor.Name = "btnOpenParameterOrderEditor"
        Me.btnOpenParameterOrderEditor.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'SNPropertyGrid
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Grid)
        Me.Name = "SNPropertyGrid"
        Me.Size = New System.Drawing.Size(320, 474)
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Photometric_ButtonEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TexturePool_ButtonEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ConnectorSelection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemColorPickEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ListItemSelect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemColorEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VideoSourceEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Geocorrection_ButtonEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FixtureModeSelect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NozzleCharacter_ButtonEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShowContentSelector_ButtonEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SceneGraphObjectEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProfileEditorEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UVMappingButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DMXMatrixTextureEditor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PositionSourceEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CameraSourceEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GenericButtonEditor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnOpenParameterOrderEditor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents Grid As DevExpress.XtraVerticalGrid.PropertyGridControl
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents Photometric_ButtonEdit As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents TexturePool_ButtonEdit As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents ConnectorSelection As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents RepositoryItemColorPickEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemColorPickEdit
    Friend WithEvents ListItemSelect As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents RepositoryItemColorEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemColorEdit
    Friend WithEvents VideoSourceEdit As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents Geocorrection_ButtonEdit As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents FixtureModeSelect As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents NozzleCharacter_ButtonEdit As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents ShowContentSelector_ButtonEdit As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents SceneGraphObjectEdit As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents ProfileEditorEdit As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents UVMappingButton As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents DMXMatrixTextureEditor As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents PositionSourceEdit As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents CameraSourceEdit As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents GenericButtonEditor As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents btnOpenParameterOrderEditor As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit

End Class
