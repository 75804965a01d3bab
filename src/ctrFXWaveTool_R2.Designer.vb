<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctrFXWaveTool_R2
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.pfWidth = New DControls.ProgressFader()
        Me.pfSpeed = New DControls.ProgressFader()
        Me.nudCountEffect = New DControls.InputLabel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.pfOffset = New DControls.ProgressFader()
        Me.cmbFeature = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblCutLR = New System.Windows.Forms.Label()
        Me.lblMinMax = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pfPhase = New DControls.ProgressFader()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ilPhase = New DControls.InputLabel()
        Me.ilOffset = New DControls.InputLabel()
        Me.ilWidth = New DControls.InputLabel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ilSpeed = New DControls.InputLabel()
        Me.ilSpeedRate = New DControls.InputLabel()
        Me.pfMinMax = New DControls.ProgressFaderDoubleFeature()
        Me.pfCutMinMax = New DControls.ProgressFaderDoubleFeature()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnClearSettings = New System.Windows.Forms.ToolStripButton()
        Me.btnOpenSettings = New System.Windows.Forms.ToolStripButton()
        Me.btnSaveSettings = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnFXEdit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnPaste = New System.Windows.Forms.ToolStripButton()
        Me.btnCopy = New System.Windows.Forms.ToolStripButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.WaveView = New Depence_2.ctrWaveEffectView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.pfWidth, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.pfSpeed, 1, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.nudCountEffect, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label9, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.pfOffset, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbFeature, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label7, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblCutLR, 2, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lblMinMax, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.pfPhase, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.ilPhase, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.ilOffset, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.ilWidth, 2, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Label11, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Label8, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.Label10, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.ilSpeed, 2, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.ilSpeedRate, 2, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.pfMinMax, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.pfCutMinMax, 1, 5)
        Me.TableLayoutPanel1.Cursor = System.Windows.Forms.Cursors.Default
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 9
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 48.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 48.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 48.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 48.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 48.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 48.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 48.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 48.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 48.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(494, 431)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'pfWidth
        '
        Me.pfWidth.BackColor = System.Drawing.Color.Transparent
        Me.pfWidth.Caption = ""
        Me.pfWidth.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pfWidth.DrawShadow = True
        Me.pfWidth.DrawText = True
        Me.pfWidth.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.pfWidth.Location = New System.Drawing.Point(104, 296)
        Me.pfWidth.Margin = New System.Windows.Forms.Padding(6, 8, 6, 8)
        Me.pfWidth.MaxValue = 1.0!
        Me.pfWidth.MinValue = 0.0!
        Me.pfWidth.Mode = DControls.FaderMode.Percent
        Me.pfWidth.Name = "pfWidth"
        Me.pfWidth.RelativeChangeLeftMouse = True
        Me.pfWidth.RelativeChanging = True
        Me.pfWidth.Size = New System.Drawing.Size(284, 32)
        Me.pfWidth.TabIndex = 10
        Me.pfWidth.Value = 0.0!
        Me.pfWidth.ValueText = "%"
        '
        'pfSpeed
        '
        Me.pfSpeed.BackColor = System.Drawing.Color.Transparent
        Me.pfSpeed.Caption = ""
        Me.pfSpeed.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pfSpeed.DrawShadow = True
        Me.pfSpeed.DrawText = True
        Me.pfSpeed.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.pfSpeed.Location = New System.Drawing.Point(104, 344)
        Me.pfSpeed.Margin = New System.Windows.Forms.Padding(6, 8, 6, 8)
        Me.pfSpeed.MaxValue = 1.0!
        Me.pfSpeed.MinValue = 0.0!
        Me.pfSpeed.Mode = DControls.FaderMode.Percent
        Me.pfSpeed.Name = "pfSpeed"
        Me.pfSpeed.RelativeChangeLeftMouse = True
        Me.pfSpeed.RelativeChanging = True
        Me.pfSpeed.Size = New System.Drawing.Size(284, 32)
        Me.pfSpeed.TabIndex = 10
        Me.pfSpeed.Value = 0.0!
        Me.pfSpeed.ValueText = "%"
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
        Me.nudCountEffect.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nudCountEffect.HideCaption = False
        Me.nudCountEffect.Increment = 1.0!
        Me.nudCountEffect.IncrementLarge = 10.0!
        Me.nudCountEffect.Indeterminate = False
        Me.nudCountEffect.InternalSize = Globals.InternalSize.Medium
        Me.nudCountEffect.Location = New System.Drawing.Point(400, 8)
        Me.nudCountEffect.Margin = New System.Windows.Forms.Padding(6, 8, 6, 8)
        Me.nudCountEffect.MaxValue = 100.0!
        Me.nudCountEffect.MinValue = 1.0!
        Me.nudCountEffect.Name = "nudCountEffect"
        Me.nudCountEffect.ShowValueOnDisable = True
        Me.nudCountEffect.Size = New System.Drawing.Size(88, 32)
        Me.nudCountEffect.TabIndex = 13
        Me.nudCountEffect.UnderlineValue = False
        Me.nudCountEffect.UnitText = "x"
        Me.nudCountEffect.UseMeasurement = False
        Me.nudCountEffect.UserDrawText = False
        Me.nudCountEffect.UserText = ""
        Me.nudCountEffect.Value = 1R
        Me.nudCountEffect.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudCountEffect.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.nudCountEffect.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudCountEffect.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.nudCountEffect.ValueOffset = 0.0!
        Me.nudCountEffect.ValueVerticalAlignment = System.Drawing.StringAlignment.Center
        '
        'Label9
        '
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.Location = New System.Drawing.Point(4, 0)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(90, 48)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "Repeats"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pfOffset
        '
        Me.pfOffset.BackColor = System.Drawing.Color.Transparent
        Me.pfOffset.Caption = ""
        Me.pfOffset.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pfOffset.DrawShadow = True
        Me.pfOffset.DrawText = True
        Me.pfOffset.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.pfOffset.Location = New System.Drawing.Point(104, 200)
        Me.pfOffset.Margin = New System.Windows.Forms.Padding(6, 8, 6, 8)
        Me.pfOffset.MaxValue = 1.0!
        Me.pfOffset.MinValue = 0.0!
        Me.pfOffset.Mode = DControls.FaderMode.Percent
        Me.pfOffset.Name = "pfOffset"
        Me.pfOffset.RelativeChangeLeftMouse = True
        Me.pfOffset.RelativeChanging = True
        Me.pfOffset.Size = New System.Drawing.Size(284, 32)
        Me.pfOffset.TabIndex = 10
        Me.pfOffset.Value = 0.0!
        Me.pfOffset.ValueText = "%"
        '
        'cmbFeature
        '
        Me.cmbFeature.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbFeature.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFeature.FormattingEnabled = True
        Me.cmbFeature.Location = New System.Drawing.Point(102, 101)
        Me.cmbFeature.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmbFeature.Name = "cmbFeature"
        Me.cmbFeature.Size = New System.Drawing.Size(288, 28)
        Me.cmbFeature.TabIndex = 11
        Me.cmbFeature.TabStop = False
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(4, 48)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 48)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Amplitude"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Location = New System.Drawing.Point(4, 96)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 48)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Feature"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Location = New System.Drawing.Point(4, 192)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 48)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Offset"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCutLR
        '
        Me.lblCutLR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCutLR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblCutLR.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblCutLR.Location = New System.Drawing.Point(398, 240)
        Me.lblCutLR.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCutLR.Name = "lblCutLR"
        Me.lblCutLR.Size = New System.Drawing.Size(92, 48)
        Me.lblCutLR.TabIndex = 14
        Me.lblCutLR.Text = "0...100%"
        Me.lblCutLR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMinMax
        '
        Me.lblMinMax.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMinMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblMinMax.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblMinMax.Location = New System.Drawing.Point(398, 48)
        Me.lblMinMax.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblMinMax.Name = "lblMinMax"
        Me.lblMinMax.Size = New System.Drawing.Size(92, 48)
        Me.lblMinMax.TabIndex = 14
        Me.lblMinMax.Text = "0...100%"
        Me.lblMinMax.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Location = New System.Drawing.Point(4, 144)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 48)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Phase"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pfPhase
        '
        Me.pfPhase.BackColor = System.Drawing.Color.Transparent
        Me.pfPhase.Caption = ""
        Me.pfPhase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pfPhase.DrawShadow = True
        Me.pfPhase.DrawText = True
        Me.pfPhase.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.pfPhase.Location = New System.Drawing.Point(104, 152)
        Me.pfPhase.Margin = New System.Windows.Forms.Padding(6, 8, 6, 8)
        Me.pfPhase.MaxValue = 1.0!
        Me.pfPhase.MinValue = 0.0!
        Me.pfPhase.Mode = DControls.FaderMode.Percent
        Me.pfPhase.Name = "pfPhase"
        Me.pfPhase.RelativeChangeLeftMouse = True
        Me.pfPhase.RelativeChanging = True
        Me.pfPhase.Size = New System.Drawing.Size(284, 32)
        Me.pfPhase.TabIndex = 10
        Me.pfPhase.Value = 0.0!
        Me.pfPhase.ValueText = "%"
        '
        'Label5
        '
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Location = New System.Drawing.Point(4, 240)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(90, 48)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Cut"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ilPhase
        '
        Me.ilPhase.AllowChangeValueMouseUpDown = True
        Me.ilPhase.AllowInputAfterDoubleClick = True
        Me.ilPhase.Caption = ""
        Me.ilPhase.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.ilPhase.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.ilPhase.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.ilPhase.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.ilPhase.DecimalPlaces = 0
        Me.ilPhase.Default_Unit_Imperial = """"
        Me.ilPhase.Default_Unit_Metric = "cm"
        Me.ilPhase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ilPhase.HideCaption = False
        Me.ilPhase.Increment = 1.0!
        Me.ilPhase.IncrementLarge = 10.0!
        Me.ilPhase.Indeterminate = False
        Me.ilPhase.InternalSize = Globals.InternalSize.Medium
        Me.ilPhase.Location = New System.Drawing.Point(400, 152)
        Me.ilPhase.Margin = New System.Windows.Forms.Padding(6, 8, 6, 8)
        Me.ilPhase.MaxValue = 360.0!
        Me.ilPhase.MinValue = 0.0!
        Me.ilPhase.Name = "ilPhase"
        Me.ilPhase.ShowValueOnDisable = True
        Me.ilPhase.Size = New System.Drawing.Size(88, 32)
        Me.ilPhase.TabIndex = 13
        Me.ilPhase.UnderlineValue = False
        Me.ilPhase.UnitText = "°"
        Me.ilPhase.UseMeasurement = False
        Me.ilPhase.UserDrawText = False
        Me.ilPhase.UserText = ""
        Me.ilPhase.Value = 0R
        Me.ilPhase.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.ilPhase.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.ilPhase.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ilPhase.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.ilPhase.ValueOffset = 0.0!
        Me.ilPhase.ValueVerticalAlignment = System.Drawing.StringAlignment.Center
        '
        'ilOffset
        '
        Me.ilOffset.AllowChangeValueMouseUpDown = True
        Me.ilOffset.AllowInputAfterDoubleClick = True
        Me.ilOffset.Caption = ""
        Me.ilOffset.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.ilOffset.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.ilOffset.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.ilOffset.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.ilOffset.DecimalPlaces = 0
        Me.ilOffset.Default_Unit_Imperial = """"
        Me.ilOffset.Default_Unit_Metric = "cm"
        Me.ilOffset.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ilOffset.HideCaption = False
        Me.ilOffset.Increment = 1.0!
        Me.ilOffset.IncrementLarge = 10.0!
        Me.ilOffset.Indeterminate = False
        Me.ilOffset.InternalSize = Globals.InternalSize.Medium
        Me.ilOffset.Location = New System.Drawing.Point(400, 200)
        Me.ilOffset.Margin = New System.Windows.Forms.Padding(6, 8, 6, 8)
        Me.ilOffset.MaxValue = 360.0!
        Me.ilOffset.MinValue = 0.0!
        Me.ilOffset.Name = "ilOffset"
        Me.ilOffset.ShowValueOnDisable = True
        Me.ilOffset.Size = New System.Drawing.Size(88, 32)
        Me.ilOffset.TabIndex = 13
        Me.ilOffset.UnderlineValue = False
        Me.ilOffset.UnitText = "°"
        Me.ilOffset.UseMeasurement = False
        Me.ilOffset.UserDrawText = False
        Me.ilOffset.UserText = ""
        Me.ilOffset.Value = 0R
        Me.ilOffset.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.ilOffset.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.ilOffset.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ilOffset.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.ilOffset.ValueOffset = 0.0!
        Me.ilOffset.ValueVerticalAlignment = System.Drawing.StringAlignment.Center
        '
        'ilWidth
        '
        Me.ilWidth.AllowChangeValueMouseUpDown = True
        Me.ilWidth.AllowInputAfterDoubleClick = True
        Me.ilWidth.Caption = ""
        Me.ilWidth.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.ilWidth.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.ilWidth.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.ilWidth.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.ilWidth.DecimalPlaces = 0
        Me.ilWidth.Default_Unit_Imperial = """"
        Me.ilWidth.Default_Unit_Metric = "cm"
        Me.ilWidth.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ilWidth.HideCaption = False
        Me.ilWidth.Increment = 1.0!
        Me.ilWidth.IncrementLarge = 10.0!
        Me.ilWidth.Indeterminate = False
        Me.ilWidth.InternalSize = Globals.InternalSize.Medium
        Me.ilWidth.Location = New System.Drawing.Point(400, 296)
        Me.ilWidth.Margin = New System.Windows.Forms.Padding(6, 8, 6, 8)
        Me.ilWidth.MaxValue = 100.0!
        Me.ilWidth.MinValue = 0.0!
        Me.ilWidth.Name = "ilWidth"
        Me.ilWidth.ShowValueOnDisable = True
        Me.ilWidth.Size = New System.Drawing.Size(88, 32)
        Me.ilWidth.TabIndex = 13
        Me.ilWidth.UnderlineValue = False
        Me.ilWidth.UnitText = "%"
        Me.ilWidth.UseMeasurement = False
        Me.ilWidth.UserDrawText = False
        Me.ilWidth.UserText = ""
        Me.ilWidth.Value = 1R
        Me.ilWidth.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.ilWidth.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.ilWidth.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ilWidth.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.ilWidth.ValueOffset = 0.0!
        Me.ilWidth.ValueVerticalAlignment = System.Drawing.StringAlignment.Center
        '
        'Label11
        '
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label11.Location = New System.Drawing.Point(4, 288)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(90, 48)
        Me.Label11.TabIndex = 12
        Me.Label11.Text = "Width"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.Location = New System.Drawing.Point(4, 336)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(90, 48)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Speed"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.Location = New System.Drawing.Point(4, 384)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(90, 48)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "Rate"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ilSpeed
        '
        Me.ilSpeed.AllowChangeValueMouseUpDown = True
        Me.ilSpeed.AllowInputAfterDoubleClick = True
        Me.ilSpeed.Caption = ""
        Me.ilSpeed.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.ilSpeed.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.ilSpeed.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.ilSpeed.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.ilSpeed.DecimalPlaces = 0
        Me.ilSpeed.Default_Unit_Imperial = """"
        Me.ilSpeed.Default_Unit_Metric = "cm"
        Me.ilSpeed.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ilSpeed.HideCaption = False
        Me.ilSpeed.Increment = 1.0!
        Me.ilSpeed.IncrementLarge = 10.0!
        Me.ilSpeed.Indeterminate = False
        Me.ilSpeed.InternalSize = Globals.InternalSize.Medium
        Me.ilSpeed.Location = New System.Drawing.Point(400, 344)
        Me.ilSpeed.Margin = New System.Windows.Forms.Padding(6, 8, 6, 8)
        Me.ilSpeed.MaxValue = 200.0!
        Me.ilSpeed.MinValue = 0.0!
        Me.ilSpeed.Name = "ilSpeed"
        Me.ilSpeed.ShowValueOnDisable = True
        Me.ilSpeed.Size = New System.Drawing.Size(88, 32)
        Me.ilSpeed.TabIndex = 13
        Me.ilSpeed.UnderlineValue = False
        Me.ilSpeed.UnitText = "bpm"
        Me.ilSpeed.UseMeasurement = False
        Me.ilSpeed.UserDrawText = False
        Me.ilSpeed.UserText = ""
        Me.ilSpeed.Value = 1R
        Me.ilSpeed.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.ilSpeed.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.ilSpeed.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ilSpeed.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.ilSpeed.ValueOffset = 0.0!
        Me.ilSpeed.ValueVerticalAlignment = System.Drawing.StringAlignment.Center
        '
        'ilSpeedRate
        '
        Me.ilSpeedRate.AllowChangeValueMouseUpDown = True
        Me.ilSpeedRate.AllowInputAfterDoubleClick = True
        Me.ilSpeedRate.Caption = ""
        Me.ilSpeedRate.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.ilSpeedRate.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.ilSpeedRate.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.ilSpeedRate.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.ilSpeedRate.DecimalPlaces = 0
        Me.ilSpeedRate.Default_Unit_Imperial = """"
        Me.ilSpeedRate.Default_Unit_Metric = "cm"
        Me.ilSpeedRate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ilSpeedRate.HideCaption = False
        Me.ilSpeedRate.Increment = 1.0!
        Me.ilSpeedRate.IncrementLarge = 10.0!
        Me.ilSpeedRate.Indeterminate = False
        Me.ilSpeedRate.InternalSize = Globals.InternalSize.Medium
        Me.ilSpeedRate.Location = New System.Drawing.Point(400, 392)
        Me.ilSpeedRate.Margin = New System.Windows.Forms.Padding(6, 8, 6, 8)
        Me.ilSpeedRate.MaxValue = 100.0!
        Me.ilSpeedRate.MinValue = 1.0!
        Me.ilSpeedRate.Name = "ilSpeedRate"
        Me.ilSpeedRate.ShowValueOnDisable = True
        Me.ilSpeedRate.Size = New System.Drawing.Size(88, 32)
        Me.ilSpeedRate.TabIndex = 13
        Me.ilSpeedRate.UnderlineValue = False
        Me.ilSpeedRate.UnitText = "x"
        Me.ilSpeedRate.UseMeasurement = False
        Me.ilSpeedRate.UserDrawText = False
        Me.ilSpeedRate.UserText = ""
        Me.ilSpeedRate.Value = 1R
        Me.ilSpeedRate.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.ilSpeedRate.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.ilSpeedRate.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ilSpeedRate.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.ilSpeedRate.ValueOffset = 0.0!
        Me.ilSpeedRate.ValueVerticalAlignment = System.Drawing.StringAlignment.Center
        '
        'pfMinMax
        '
        Me.pfMinMax.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pfMinMax.Location = New System.Drawing.Point(104, 56)
        Me.pfMinMax.Margin = New System.Windows.Forms.Padding(6, 8, 6, 8)
        Me.pfMinMax.Name = "pfMinMax"
        Me.pfMinMax.Size = New System.Drawing.Size(284, 32)
        Me.pfMinMax.TabIndex = 16
        '
        'pfCutMinMax
        '
        Me.pfCutMinMax.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pfCutMinMax.Location = New System.Drawing.Point(104, 248)
        Me.pfCutMinMax.Margin = New System.Windows.Forms.Padding(6, 8, 6, 8)
        Me.pfCutMinMax.Name = "pfCutMinMax"
        Me.pfCutMinMax.Size = New System.Drawing.Size(284, 32)
        Me.pfCutMinMax.TabIndex = 17
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnClearSettings, Me.btnOpenSettings, Me.btnSaveSettings, Me.ToolStripSeparator1, Me.btnFXEdit, Me.ToolStripSeparator2, Me.btnPaste, Me.btnCopy})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.ToolStrip1.Size = New System.Drawing.Size(494, 36)
        Me.ToolStrip1.TabIndex = 14
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnClearSettings
        '
        Me.btnClearSettings.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnClearSettings.Image = Global.Depence_2.My.Resources.Resources.NewAsset_16px
        Me.btnClearSettings.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnClearSettings.Name = "btnClearSettings"
        Me.btnClearSettings.Size = New System.Drawing.Size(34, 31)
        Me.btnClearSettings.Text = "Create new Effect"
        '
        'btnOpenSettings
        '
        Me.btnOpenSettings.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnOpenSettings.Image = Global.Depence_2.My.Resources.Resources.OpenAsset_16px
        Me.btnOpenSettings.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnOpenSettings.Name = "btnOpenSettings"
        Me.btnOpenSettings.Size = New System.Drawing.Size(34, 31)
        Me.btnOpenSettings.Text = "Load Effect from Library"
        '
        'btnSaveSettings
        '
        Me.btnSaveSettings.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSaveSettings.Image = Global.Depence_2.My.Resources.Resources.Save_16px
        Me.btnSaveSettings.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSaveSettings.Name = "btnSaveSettings"
        Me.btnSaveSettings.Size = New System.Drawing.Size(34, 31)
        Me.btnSaveSettings.Text = "Save Effect to Library"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 36)
        '
        'btnFXEdit
        '
        Me.btnFXEdit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnFXEdit.Image = Global.Depence_2.My.Resources.Resources.FXType
        Me.btnFXEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFXEdit.Name = "btnFXEdit"
        Me.btnFXEdit.Size = New System.Drawing.Size(34, 31)
        Me.btnFXEdit.Text = "Edit Effect"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 36)
        '
        'btnPaste
        '
        Me.btnPaste.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnPaste.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPaste.Image = Global.Depence_2.My.Resources.Resources.PasteHS
        Me.btnPaste.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPaste.Name = "btnPaste"
        Me.btnPaste.Size = New System.Drawing.Size(34, 31)
        Me.btnPaste.Text = "Paste Settings"
        '
        'btnCopy
        '
        Me.btnCopy.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnCopy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnCopy.Image = Global.Depence_2.My.Resources.Resources.Copy
        Me.btnCopy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(34, 31)
        Me.btnCopy.Text = "Copy Settings"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.WaveView)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 36)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(6)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Panel1.Size = New System.Drawing.Size(494, 74)
        Me.Panel1.TabIndex = 16
        '
        'WaveView
        '
        Me.WaveView.BackColor = System.Drawing.Color.Black
        Me.WaveView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WaveView.Location = New System.Drawing.Point(3, 2)
        Me.WaveView.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.WaveView.Name = "WaveView"
        Me.WaveView.Size = New System.Drawing.Size(488, 70)
        Me.WaveView.TabIndex = 15
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 110)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(494, 487)
        Me.Panel2.TabIndex = 17
        '
        'ctrFXWaveTool_R2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "ctrFXWaveTool_R2"
        Me.Size = New System.Drawing.Size(494, 597)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnClearSettings As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnOpenSettings As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSaveSettings As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnFXEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnPaste As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnCopy As System.Windows.Forms.ToolStripButton
    Friend WithEvents WaveView As Depence_2.ctrWaveEffectView
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents nudCountEffect As DControls.InputLabel
    Friend WithEvents ilPhase As DControls.InputLabel
    Friend WithEvents ilOffset As DControls.InputLabel
    Friend WithEvents ilWidth As DControls.InputLabel
    Friend WithEvents ilSpeed As DControls.InputLabel
    Friend WithEvents ilSpeedRate As DControls.InputLabel
    Friend WithEvents lblMinMax As System.Windows.Forms.Label
    Friend WithEvents lblCutLR As System.Windows.Forms.Label
    Friend WithEvents pfPhase As DControls.ProgressFader
    Friend WithEvents pfOffset As DControls.ProgressFader
    Friend WithEvents pfWidth As DControls.ProgressFader
    Friend WithEvents pfSpeed As DControls.ProgressFader
    Friend WithEvents pfMinMax As DControls.ProgressFaderDoubleFeature
    Friend WithEvents pfCutMinMax As DControls.ProgressFaderDoubleFeature
    Friend WithEvents cmbFeature As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
End Class
