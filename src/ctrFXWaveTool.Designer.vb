<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctrFXWaveTool
    Inherits System.Windows.Forms.UserControl

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pfMin = New DControls.ProgressFader()
        Me.cmbFeature = New System.Windows.Forms.ComboBox()
        Me.pfMax = New DControls.ProgressFader()
        Me.lblMax = New System.Windows.Forms.Label()
        Me.lblPhase = New System.Windows.Forms.Label()
        Me.lblCurLeft = New System.Windows.Forms.Label()
        Me.lblCutRight = New System.Windows.Forms.Label()
        Me.lblOffset = New System.Windows.Forms.Label()
        Me.lblSpeed = New System.Windows.Forms.Label()
        Me.lblMin = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.pfSpeed = New DControls.ProgressFader()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.pfOffset = New DControls.ProgressFader()
        Me.pfCutRight = New DControls.ProgressFader()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.pfCutLeft = New DControls.ProgressFader()
        Me.pfPhase = New DControls.ProgressFader()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.nudCountEffect = New DControls.InputLabel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnClearSettings = New System.Windows.Forms.ToolStripButton()
        Me.btnOpenSettings = New System.Windows.Forms.ToolStripButton()
        Me.btnSaveSettings = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnFXEdit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnPaste = New System.Windows.Forms.ToolStripButton()
        Me.btnCopy = New System.Windows.Forms.ToolStripButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lblWidth = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.ilSpeedRate = New DControls.InputLabel()
        Me.pfWidth = New DControls.ProgressFader()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.WaveView = New Depence_2.ctrWaveEffectView()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'pfMin
        '
        Me.pfMin.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pfMin.BackColor = System.Drawing.Color.Transparent
        Me.pfMin.Caption = ""
        Me.pfMin.DrawShadow = True
        Me.pfMin.DrawText = True
        Me.pfMin.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.pfMin.Location = New System.Drawing.Point(3, 23)
        Me.pfMin.MaxValue = 1.0!
        Me.pfMin.MinValue = 0.0!
        Me.pfMin.Mode = DControls.FaderMode.Horizontal_Mode
        Me.pfMin.Name = "pfMin"
        Me.pfMin.RelativeChangeLeftMouse = True
        Me.pfMin.RelativeChanging = True
        Me.pfMin.Size = New System.Drawing.Size(167, 23)
        Me.pfMin.TabIndex = 10
        Me.pfMin.Value = 0.0!
        Me.pfMin.ValueText = "%"
        '
        'cmbFeature
        '
        Me.cmbFeature.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbFeature.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFeature.FormattingEnabled = True
        Me.cmbFeature.Location = New System.Drawing.Point(6, 48)
        Me.cmbFeature.Name = "cmbFeature"
        Me.cmbFeature.Size = New System.Drawing.Size(164, 21)
        Me.cmbFeature.TabIndex = 11
        '
        'pfMax
        '
        Me.pfMax.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pfMax.BackColor = System.Drawing.Color.Transparent
        Me.pfMax.Caption = ""
        Me.pfMax.DrawShadow = True
        Me.pfMax.DrawText = True
        Me.pfMax.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.pfMax.Location = New System.Drawing.Point(3, 75)
        Me.pfMax.MaxValue = 1.0!
        Me.pfMax.MinValue = 0.0!
        Me.pfMax.Mode = DControls.FaderMode.Horizontal_Mode
        Me.pfMax.Name = "pfMax"
        Me.pfMax.RelativeChangeLeftMouse = True
        Me.pfMax.RelativeChanging = True
        Me.pfMax.Size = New System.Drawing.Size(167, 23)
        Me.pfMax.TabIndex = 10
        Me.pfMax.Value = 0.0!
        Me.pfMax.ValueText = "%"
        '
        'lblMax
        '
        Me.lblMax.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMax.Font = New System.Drawing.Font("Source Sans Pro", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMax.Location = New System.Drawing.Point(3, 76)
        Me.lblMax.Name = "lblMax"
        Me.lblMax.Size = New System.Drawing.Size(47, 23)
        Me.lblMax.TabIndex = 14
        Me.lblMax.Text = "100"
        Me.lblMax.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPhase
        '
        Me.lblPhase.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPhase.Font = New System.Drawing.Font("Source Sans Pro", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhase.Location = New System.Drawing.Point(3, 99)
        Me.lblPhase.Name = "lblPhase"
        Me.lblPhase.Size = New System.Drawing.Size(47, 23)
        Me.lblPhase.TabIndex = 14
        Me.lblPhase.Text = "100"
        Me.lblPhase.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCurLeft
        '
        Me.lblCurLeft.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCurLeft.Font = New System.Drawing.Font("Source Sans Pro", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurLeft.Location = New System.Drawing.Point(3, 149)
        Me.lblCurLeft.Name = "lblCurLeft"
        Me.lblCurLeft.Size = New System.Drawing.Size(47, 23)
        Me.lblCurLeft.TabIndex = 14
        Me.lblCurLeft.Text = "100"
        Me.lblCurLeft.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCutRight
        '
        Me.lblCutRight.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCutRight.Font = New System.Drawing.Font("Source Sans Pro", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCutRight.Location = New System.Drawing.Point(3, 172)
        Me.lblCutRight.Name = "lblCutRight"
        Me.lblCutRight.Size = New System.Drawing.Size(47, 23)
        Me.lblCutRight.TabIndex = 14
        Me.lblCutRight.Text = "100"
        Me.lblCutRight.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOffset
        '
        Me.lblOffset.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblOffset.Font = New System.Drawing.Font("Source Sans Pro", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOffset.Location = New System.Drawing.Point(3, 121)
        Me.lblOffset.Name = "lblOffset"
        Me.lblOffset.Size = New System.Drawing.Size(47, 23)
        Me.lblOffset.TabIndex = 14
        Me.lblOffset.Text = "100"
        Me.lblOffset.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSpeed
        '
        Me.lblSpeed.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSpeed.Font = New System.Drawing.Font("Source Sans Pro", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpeed.Location = New System.Drawing.Point(3, 227)
        Me.lblSpeed.Name = "lblSpeed"
        Me.lblSpeed.Size = New System.Drawing.Size(47, 23)
        Me.lblSpeed.TabIndex = 14
        Me.lblSpeed.Text = "200 bpm"
        Me.lblSpeed.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMin
        '
        Me.lblMin.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMin.Font = New System.Drawing.Font("Source Sans Pro", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMin.Location = New System.Drawing.Point(3, 24)
        Me.lblMin.Name = "lblMin"
        Me.lblMin.Size = New System.Drawing.Size(47, 23)
        Me.lblMin.TabIndex = 14
        Me.lblMin.Text = "100"
        Me.lblMin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(3, 226)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 23)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Speed"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pfSpeed
        '
        Me.pfSpeed.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pfSpeed.BackColor = System.Drawing.Color.Transparent
        Me.pfSpeed.Caption = ""
        Me.pfSpeed.DrawShadow = True
        Me.pfSpeed.DrawText = True
        Me.pfSpeed.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.pfSpeed.Location = New System.Drawing.Point(3, 226)
        Me.pfSpeed.MaxValue = 1.0!
        Me.pfSpeed.MinValue = 0.0!
        Me.pfSpeed.Mode = DControls.FaderMode.Horizontal_Mode
        Me.pfSpeed.Name = "pfSpeed"
        Me.pfSpeed.RelativeChangeLeftMouse = True
        Me.pfSpeed.RelativeChanging = True
        Me.pfSpeed.Size = New System.Drawing.Size(167, 23)
        Me.pfSpeed.TabIndex = 10
        Me.pfSpeed.Value = 0.0!
        Me.pfSpeed.ValueText = "%"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(3, 120)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 23)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Offset"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pfOffset
        '
        Me.pfOffset.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pfOffset.BackColor = System.Drawing.Color.Transparent
        Me.pfOffset.Caption = ""
        Me.pfOffset.DrawShadow = True
        Me.pfOffset.DrawText = True
        Me.pfOffset.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.pfOffset.Location = New System.Drawing.Point(3, 120)
        Me.pfOffset.MaxValue = 1.0!
        Me.pfOffset.MinValue = 0.0!
        Me.pfOffset.Mode = DControls.FaderMode.Horizontal_Mode
        Me.pfOffset.Name = "pfOffset"
        Me.pfOffset.RelativeChangeLeftMouse = True
        Me.pfOffset.RelativeChanging = True
        Me.pfOffset.Size = New System.Drawing.Size(167, 23)
        Me.pfOffset.TabIndex = 10
        Me.pfOffset.Value = 0.0!
        Me.pfOffset.ValueText = "%"
        '
        'pfCutRight
        '
        Me.pfCutRight.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pfCutRight.BackColor = System.Drawing.Color.Transparent
        Me.pfCutRight.Caption = ""
        Me.pfCutRight.DrawShadow = True
        Me.pfCutRight.DrawText = True
        Me.pfCutRight.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.pfCutRight.Location = New System.Drawing.Point(3, 171)
        Me.pfCutRight.MaxValue = 1.0!
        Me.pfCutRight.MinValue = 0.0!
        Me.pfCutRight.Mode = DControls.FaderMode.Horizontal_Mode
        Me.pfCutRight.Name = "pfCutRight"
        Me.pfCutRight.RelativeChangeLeftMouse = True
        Me.pfCutRight.RelativeChanging = True
        Me.pfCutRight.Size = New System.Drawing.Size(167, 23)
        Me.pfCutRight.TabIndex = 10
        Me.pfCutRight.Value = 0.0!
        Me.pfCutRight.ValueText = "%"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(3, 171)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 23)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Cut Right"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(3, 148)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 23)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Cut Left"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pfCutLeft
        '
        Me.pfCutLeft.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pfCutLeft.BackColor = System.Drawing.Color.Transparent
        Me.pfCutLeft.Caption = ""
        Me.pfCutLeft.DrawShadow = True
        Me.pfCutLeft.DrawText = True
        Me.pfCutLeft.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.pfCutLeft.Location = New System.Drawing.Point(3, 148)
        Me.pfCutLeft.MaxValue = 1.0!
        Me.pfCutLeft.MinValue = 0.0!
        Me.pfCutLeft.Mode = DControls.FaderMode.Horizontal_Mode
        Me.pfCutLeft.Name = "pfCutLeft"
        Me.pfCutLeft.RelativeChangeLeftMouse = True
        Me.pfCutLeft.RelativeChanging = True
        Me.pfCutLeft.Size = New System.Drawing.Size(167, 23)
        Me.pfCutLeft.TabIndex = 10
        Me.pfCutLeft.Value = 0.0!
        Me.pfCutLeft.ValueText = "%"
        '
        'pfPhase
        '
        Me.pfPhase.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pfPhase.BackColor = System.Drawing.Color.Transparent
        Me.pfPhase.Caption = ""
        Me.pfPhase.DrawShadow = True
        Me.pfPhase.DrawText = True
        Me.pfPhase.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.pfPhase.Location = New System.Drawing.Point(3, 98)
        Me.pfPhase.MaxValue = 1.0!
        Me.pfPhase.MinValue = 0.0!
        Me.pfPhase.Mode = DControls.FaderMode.Horizontal_Mode
        Me.pfPhase.Name = "pfPhase"
        Me.pfPhase.RelativeChangeLeftMouse = True
        Me.pfPhase.RelativeChanging = True
        Me.pfPhase.Size = New System.Drawing.Size(167, 23)
        Me.pfPhase.TabIndex = 10
        Me.pfPhase.Value = 0.0!
        Me.pfPhase.ValueText = "%"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(3, 98)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 23)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Phase"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(3, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 23)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Max"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(3, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 23)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Feature"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(3, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 23)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Min"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(3, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(64, 23)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "Repeats"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudCountEffect
        '
        Me.nudCountEffect.AllowChangeValueMouseUpDown = True
        Me.nudCountEffect.AllowInputAfterDoubleClick = True
        Me.nudCountEffect.Caption = ""
        Me.nudCountEffect.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.nudCountEffect.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.nudCountEffect.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.nudCountEffect.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.nudCountEffect.DecimalPlaces = 0
        Me.nudCountEffect.Default_Unit_Imperial = """"
        Me.nudCountEffect.Default_Unit_Metric = "cm"
        Me.nudCountEffect.HideCaption = False
        Me.nudCountEffect.Increment = 1.0!
        Me.nudCountEffect.IncrementLarge = 10.0!
        Me.nudCountEffect.Indeterminate = False
        Me.nudCountEffect.InternalSize = Globals.InternalSize.Fixed_H19_3pxMargin
        Me.nudCountEffect.Location = New System.Drawing.Point(3, 3)
        Me.nudCountEffect.MaxValue = 100.0!
        Me.nudCountEffect.MinValue = 1.0!
        Me.nudCountEffect.Name = "nudCountEffect"
        Me.nudCountEffect.ShowValueOnDisable = True
        Me.nudCountEffect.Size = New System.Drawing.Size(55, 17)
        Me.nudCountEffect.TabIndex = 13
        Me.nudCountEffect.UnderlineValue = True
        Me.nudCountEffect.UnitText = ""
        Me.nudCountEffect.UseMeasurement = False
        Me.nudCountEffect.UserDrawText = False
        Me.nudCountEffect.UserText = ""
        Me.nudCountEffect.Value = 1.0R
        Me.nudCountEffect.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudCountEffect.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.nudCountEffect.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudCountEffect.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.nudCountEffect.ValueOffset = 0.0!
        Me.nudCountEffect.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnClearSettings, Me.btnOpenSettings, Me.btnSaveSettings, Me.ToolStripSeparator1, Me.btnFXEdit, Me.ToolStripSeparator2, Me.btnPaste, Me.btnCopy})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(307, 25)
        Me.ToolStrip1.TabIndex = 13
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnClearSettings
        '
        Me.btnClearSettings.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnClearSettings.Image = Global.Depence_2.My.Resources.Resources.NewAsset_16px
        Me.btnClearSettings.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnClearSettings.Name = "btnClearSettings"
        Me.btnClearSettings.Size = New System.Drawing.Size(23, 22)
        Me.btnClearSettings.Text = "Create new Effect"
        '
        'btnOpenSettings
        '
        Me.btnOpenSettings.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnOpenSettings.Image = Global.Depence_2.My.Resources.Resources.OpenAsset_16px
        Me.btnOpenSettings.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnOpenSettings.Name = "btnOpenSettings"
        Me.btnOpenSettings.Size = New System.Drawing.Size(23, 22)
        Me.btnOpenSettings.Text = "Load Effect from Library"
        '
        'btnSaveSettings
        '
        Me.btnSaveSettings.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSaveSettings.Image = Global.Depence_2.My.Resources.Resources.Save_16px
        Me.btnSaveSettings.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSaveSettings.Name = "btnSaveSettings"
        Me.btnSaveSettings.Size = New System.Drawing.Size(23, 22)
        Me.btnSaveSettings.Text = "Save Effect to Library"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'btnFXEdit
        '
        Me.btnFXEdit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnFXEdit.Image = Global.Depence_2.My.Resources.Resources.FXType
        Me.btnFXEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFXEdit.Name = "btnFXEdit"
        Me.btnFXEdit.Size = New System.Drawing.Size(23, 22)
        Me.btnFXEdit.Text = "Edit Effect"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'btnPaste
        '
        Me.btnPaste.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnPaste.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPaste.Image = Global.Depence_2.My.Resources.Resources.PasteHS
        Me.btnPaste.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPaste.Name = "btnPaste"
        Me.btnPaste.Size = New System.Drawing.Size(23, 22)
        Me.btnPaste.Text = "Paste Settings"
        '
        'btnCopy
        '
        Me.btnCopy.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnCopy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnCopy.Image = Global.Depence_2.My.Resources.Resources.Copy_24
        Me.btnCopy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(23, 22)
        Me.btnCopy.Text = "Copy Settings"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(74, 289)
        Me.Panel2.TabIndex = 14
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(3, 249)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 23)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "Rate"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(3, 199)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(64, 23)
        Me.Label11.TabIndex = 12
        Me.Label11.Text = "Width"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.lblWidth)
        Me.Panel3.Controls.Add(Me.lblSpeed)
        Me.Panel3.Controls.Add(Me.lblOffset)
        Me.Panel3.Controls.Add(Me.lblCutRight)
        Me.Panel3.Controls.Add(Me.lblCurLeft)
        Me.Panel3.Controls.Add(Me.lblPhase)
        Me.Panel3.Controls.Add(Me.lblMax)
        Me.Panel3.Controls.Add(Me.lblMin)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel3.Location = New System.Drawing.Point(254, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(53, 289)
        Me.Panel3.TabIndex = 14
        '
        'lblWidth
        '
        Me.lblWidth.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblWidth.Font = New System.Drawing.Font("Source Sans Pro", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWidth.Location = New System.Drawing.Point(3, 200)
        Me.lblWidth.Name = "lblWidth"
        Me.lblWidth.Size = New System.Drawing.Size(47, 23)
        Me.lblWidth.TabIndex = 14
        Me.lblWidth.Text = "100"
        Me.lblWidth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.Controls.Add(Me.ilSpeedRate)
        Me.Panel4.Controls.Add(Me.pfWidth)
        Me.Panel4.Controls.Add(Me.pfSpeed)
        Me.Panel4.Controls.Add(Me.nudCountEffect)
        Me.Panel4.Controls.Add(Me.pfOffset)
        Me.Panel4.Controls.Add(Me.pfMin)
        Me.Panel4.Controls.Add(Me.pfCutRight)
        Me.Panel4.Controls.Add(Me.cmbFeature)
        Me.Panel4.Controls.Add(Me.pfCutLeft)
        Me.Panel4.Controls.Add(Me.pfMax)
        Me.Panel4.Controls.Add(Me.pfPhase)
        Me.Panel4.Location = New System.Drawing.Point(77, 3)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(176, 272)
        Me.Panel4.TabIndex = 14
        '
        'ilSpeedRate
        '
        Me.ilSpeedRate.AllowChangeValueMouseUpDown = True
        Me.ilSpeedRate.AllowInputAfterDoubleClick = True
        Me.ilSpeedRate.Caption = "x"
        Me.ilSpeedRate.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.ilSpeedRate.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.ilSpeedRate.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.ilSpeedRate.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.ilSpeedRate.DecimalPlaces = 2
        Me.ilSpeedRate.Default_Unit_Imperial = "%"
        Me.ilSpeedRate.Default_Unit_Metric = "%"
        Me.ilSpeedRate.HideCaption = False
        Me.ilSpeedRate.Increment = 0.1!
        Me.ilSpeedRate.IncrementLarge = 1.0!
        Me.ilSpeedRate.Indeterminate = False
        Me.ilSpeedRate.InternalSize = Globals.InternalSize.Fixed_H19_3pxMargin
        Me.ilSpeedRate.Location = New System.Drawing.Point(6, 250)
        Me.ilSpeedRate.MaxValue = 10.0!
        Me.ilSpeedRate.MinValue = 0.0!
        Me.ilSpeedRate.Name = "ilSpeedRate"
        Me.ilSpeedRate.ShowValueOnDisable = True
        Me.ilSpeedRate.Size = New System.Drawing.Size(61, 17)
        Me.ilSpeedRate.TabIndex = 14
        Me.ilSpeedRate.UnderlineValue = True
        Me.ilSpeedRate.UnitText = ""
        Me.ilSpeedRate.UseMeasurement = False
        Me.ilSpeedRate.UserDrawText = False
        Me.ilSpeedRate.UserText = ""
        Me.ilSpeedRate.Value = 1.0R
        Me.ilSpeedRate.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.ilSpeedRate.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.ilSpeedRate.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ilSpeedRate.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.ilSpeedRate.ValueOffset = 0.0!
        Me.ilSpeedRate.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'pfWidth
        '
        Me.pfWidth.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pfWidth.BackColor = System.Drawing.Color.Transparent
        Me.pfWidth.Caption = ""
        Me.pfWidth.DrawShadow = True
        Me.pfWidth.DrawText = True
        Me.pfWidth.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.pfWidth.Location = New System.Drawing.Point(3, 197)
        Me.pfWidth.MaxValue = 1.0!
        Me.pfWidth.MinValue = 0.0!
        Me.pfWidth.Mode = DControls.FaderMode.Horizontal_Mode
        Me.pfWidth.Name = "pfWidth"
        Me.pfWidth.RelativeChangeLeftMouse = True
        Me.pfWidth.RelativeChanging = True
        Me.pfWidth.Size = New System.Drawing.Size(167, 23)
        Me.pfWidth.TabIndex = 10
        Me.pfWidth.Value = 0.0!
        Me.pfWidth.ValueText = "%"
        '
        'Panel5
        '
        Me.Panel5.AutoScroll = True
        Me.Panel5.Controls.Add(Me.Panel4)
        Me.Panel5.Controls.Add(Me.Panel2)
        Me.Panel5.Controls.Add(Me.Panel3)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(0, 73)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(307, 289)
        Me.Panel5.TabIndex = 15
        '
        'WaveView
        '
        Me.WaveView.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.WaveView.Dock = System.Windows.Forms.DockStyle.Top
        Me.WaveView.Location = New System.Drawing.Point(0, 25)
        Me.WaveView.Name = "WaveView"
        Me.WaveView.Size = New System.Drawing.Size(307, 48)
        Me.WaveView.TabIndex = 2
        '
        'ctrFXWaveTool
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.WaveView)
        Me.Controls.Add(Me.ToolStrip1)
        Me.DoubleBuffered = True
        Me.Name = "ctrFXWaveTool"
        Me.Size = New System.Drawing.Size(307, 362)
        Me.Tag = ""
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents pfMin As DControls.ProgressFader
    Friend WithEvents cmbFeature As System.Windows.Forms.ComboBox
    Friend WithEvents pfMax As DControls.ProgressFader
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents pfPhase As DControls.ProgressFader
    Friend WithEvents pfCutLeft As DControls.ProgressFader
    Friend WithEvents pfCutRight As DControls.ProgressFader
    Friend WithEvents pfOffset As DControls.ProgressFader
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnClearSettings As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnOpenSettings As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSaveSettings As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents pfSpeed As DControls.ProgressFader
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents nudCountEffect As DControls.InputLabel
    Friend WithEvents WaveView As Depence_2.ctrWaveEffectView
    Friend WithEvents lblMin As System.Windows.Forms.Label
    Friend WithEvents lblMax As System.Windows.Forms.Label
    Friend WithEvents lblPhase As System.Windows.Forms.Label
    Friend WithEvents lblCurLeft As System.Windows.Forms.Label
    Friend WithEvents lblCutRight As System.Windows.Forms.Label
    Friend WithEvents lblOffset As System.Windows.Forms.Label
    Friend WithEvents lblSpeed As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents btnFXEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ilSpeedRate As DControls.InputLabel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblWidth As System.Windows.Forms.Label
    Friend WithEvents pfWidth As DControls.ProgressFader
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnPaste As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnCopy As System.Windows.Forms.ToolStripButton

End Class
