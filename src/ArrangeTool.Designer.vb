Partial Class ArrangeTool
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cbRealtime_Line = New System.Windows.Forms.CheckBox()
        Me.btnArrangeLine = New System.Windows.Forms.Button()
        Me.CollapsePanel2 = New DControls.CollapsePanel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cbLineAnglesActive = New System.Windows.Forms.CheckBox()
        Me.edRotZ_Line_to = New DControls.InputLabel()
        Me.edRotZ_Line = New DControls.InputLabel()
        Me.edRotY_Line_to = New DControls.InputLabel()
        Me.edRotY_Line = New DControls.InputLabel()
        Me.edRotX_Line_To = New DControls.InputLabel()
        Me.edRotX_Line = New DControls.InputLabel()
        Me.CollapsePanel1 = New DControls.CollapsePanel()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.rbLineArrangeMode = New DControls.SNButtonGroup()
        Me.edPosZ_Line = New DControls.InputLabel()
        Me.edPosY_Line = New DControls.InputLabel()
        Me.edPosX_Line = New DControls.InputLabel()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.cbRealtimeCircle = New System.Windows.Forms.CheckBox()
        Me.btnArrangeCircle = New System.Windows.Forms.Button()
        Me.CollapsePanel4 = New DControls.CollapsePanel()
        Me.cbAnglesActiveCircle = New System.Windows.Forms.CheckBox()
        Me.edRotZCircle = New DControls.InputLabel()
        Me.edRotYCircle = New DControls.InputLabel()
        Me.edRotXCircle = New DControls.InputLabel()
        Me.CollapsePanel3 = New DControls.CollapsePanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rbZAxisCircle = New System.Windows.Forms.RadioButton()
        Me.rbYAxisCircle = New System.Windows.Forms.RadioButton()
        Me.rbXAxisCircle = New System.Windows.Forms.RadioButton()
        Me.edStopCircle = New DControls.InputLabel()
        Me.edStartCircle = New DControls.InputLabel()
        Me.edRadiusCircle = New DControls.InputLabel()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cbRealtimeMatrix = New System.Windows.Forms.CheckBox()
        Me.btnArrangeMatrix = New System.Windows.Forms.Button()
        Me.CollapsePanel9 = New DControls.CollapsePanel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.edMatrixRotZ = New DControls.InputLabel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.edMatrixRotY = New DControls.InputLabel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.edMatrixRotX = New DControls.InputLabel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.edMatrixOffsetZ = New DControls.InputLabel()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.edMatrixOffsetY = New DControls.InputLabel()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.edMatrixOffsetX = New DControls.InputLabel()
        Me.CollapsePanel8 = New DControls.CollapsePanel()
        Me.cbMatrixZOrder = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cbMatrixOrientation = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.cbMatrixStartCorner = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.CollapsePanel7 = New DControls.CollapsePanel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.edMatrixCountZ = New DControls.InputLabel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.edMatrixCountY = New DControls.InputLabel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.edMatrixCountX = New DControls.InputLabel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.edMatrixSizeZ = New DControls.InputLabel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.edMatrixSizeY = New DControls.InputLabel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.edMatrixSizeX = New DControls.InputLabel()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.cbRealtimeSpline = New System.Windows.Forms.CheckBox()
        Me.btnArrangeSpline = New System.Windows.Forms.Button()
        Me.CollapsePanel6 = New DControls.CollapsePanel()
        Me.edSplineShift = New DControls.InputLabel()
        Me.cbSplineAnglesActive = New System.Windows.Forms.CheckBox()
        Me.edSplineRotOffZ = New DControls.InputLabel()
        Me.cbSplineAlign = New System.Windows.Forms.ComboBox()
        Me.edSplineRotOffY = New DControls.InputLabel()
        Me.edSplineRotOffX = New DControls.InputLabel()
        Me.CollapsePanel5 = New DControls.CollapsePanel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.edSpline = New System.Windows.Forms.TextBox()
        Me.edSplineEndPos = New DControls.InputLabel()
        Me.edSplineStartPos = New DControls.InputLabel()
        Me.SnButtonGroup1 = New DControls.SNButtonGroup()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.CollapsePanel2.SuspendLayout()
        Me.CollapsePanel1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.CollapsePanel4.SuspendLayout()
        Me.CollapsePanel3.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.CollapsePanel9.SuspendLayout()
        Me.CollapsePanel8.SuspendLayout()
        Me.CollapsePanel7.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.CollapsePanel6.SuspendLayout()
        Me.CollapsePanel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 35)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(314, 416)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Panel2)
        Me.TabPage1.Controls.Add(Me.CollapsePanel2)
        Me.TabPage1.Controls.Add(Me.CollapsePanel1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(306, 390)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Line"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.cbRealtime_Line)
        Me.Panel2.Controls.Add(Me.btnArrangeLine)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(3, 181)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(300, 43)
        Me.Panel2.TabIndex = 4
        '
        'cbRealtime_Line
        '
        Me.cbRealtime_Line.AutoSize = True
        Me.cbRealtime_Line.Location = New System.Drawing.Point(126, 13)
        Me.cbRealtime_Line.Name = "cbRealtime_Line"
        Me.cbRealtime_Line.Size = New System.Drawing.Size(105, 17)
        Me.cbRealtime_Line.TabIndex = 3
        Me.cbRealtime_Line.Text = "Realtime Update"
        Me.cbRealtime_Line.UseVisualStyleBackColor = True
        '
        'btnArrangeLine
        '
        Me.btnArrangeLine.Location = New System.Drawing.Point(13, 6)
        Me.btnArrangeLine.Name = "btnArrangeLine"
        Me.btnArrangeLine.Size = New System.Drawing.Size(91, 29)
        Me.btnArrangeLine.TabIndex = 2
        Me.btnArrangeLine.Text = "Arrange"
        Me.btnArrangeLine.UseVisualStyleBackColor = True
        '
        'CollapsePanel2
        '
        Me.CollapsePanel2.Collapsed = False
        Me.CollapsePanel2.Controls.Add(Me.Label5)
        Me.CollapsePanel2.Controls.Add(Me.Label4)
        Me.CollapsePanel2.Controls.Add(Me.cbLineAnglesActive)
        Me.CollapsePanel2.Controls.Add(Me.edRotZ_Line_to)
        Me.CollapsePanel2.Controls.Add(Me.edRotZ_Line)
        Me.CollapsePanel2.Controls.Add(Me.edRotY_Line_to)
        Me.CollapsePanel2.Controls.Add(Me.edRotY_Line)
        Me.CollapsePanel2.Controls.Add(Me.edRotX_Line_To)
        Me.CollapsePanel2.Controls.Add(Me.edRotX_Line)
        Me.CollapsePanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.CollapsePanel2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CollapsePanel2.HeaderColorDown = System.Drawing.SystemColors.ControlDark
        Me.CollapsePanel2.HeaderColorUp = System.Drawing.SystemColors.ControlDark
        Me.CollapsePanel2.HeaderFontColor = System.Drawing.SystemColors.ControlText
        Me.CollapsePanel2.HeaderHeight = 15.0!
        Me.CollapsePanel2.HeaderText = "Angles"
        Me.CollapsePanel2.Location = New System.Drawing.Point(3, 83)
        Me.CollapsePanel2.Name = "CollapsePanel2"
        Me.CollapsePanel2.Size = New System.Drawing.Size(300, 98)
        Me.CollapsePanel2.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(21, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "To:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 43)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(36, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "From:"
        '
        'cbLineAnglesActive
        '
        Me.cbLineAnglesActive.AutoSize = True
        Me.cbLineAnglesActive.Font = New System.Drawing.Font("Segoe UI", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbLineAnglesActive.Location = New System.Drawing.Point(14, 19)
        Me.cbLineAnglesActive.Name = "cbLineAnglesActive"
        Me.cbLineAnglesActive.Size = New System.Drawing.Size(48, 16)
        Me.cbLineAnglesActive.TabIndex = 2
        Me.cbLineAnglesActive.Text = "Active"
        Me.cbLineAnglesActive.UseVisualStyleBackColor = True
        '
        'edRotZ_Line_to
        '
        Me.edRotZ_Line_to.AllowChangeValueMouseUpDown = True
        Me.edRotZ_Line_to.AllowInputAfterDoubleClick = True
        Me.edRotZ_Line_to.Caption = "Z-Axis"
        Me.edRotZ_Line_to.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edRotZ_Line_to.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edRotZ_Line_to.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.edRotZ_Line_to.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edRotZ_Line_to.DecimalPlaces = 0
        Me.edRotZ_Line_to.Default_Unit_Imperial = """"
        Me.edRotZ_Line_to.Default_Unit_Metric = "cm"
        Me.edRotZ_Line_to.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edRotZ_Line_to.HideCaption = False
        Me.edRotZ_Line_to.Increment = 1.0!
        Me.edRotZ_Line_to.IncrementLarge = 10.0!
        Me.edRotZ_Line_to.Indeterminate = False
        Me.edRotZ_Line_to.InternalSize = Globals.InternalSize.Med
        Me.edRotZ_Line_to.Location = New System.Drawing.Point(187, 64)
        Me.edRotZ_Line_to.MaxValue = 360.0!
        Me.edRotZ_Line_to.MinValue = -360.0!
        Me.edRotZ_Line_to.Name = "edRotZ_Line_to"
        Me.edRotZ_Line_to.ShowValueOnDisable = True
        Me.edRotZ_Line_to.Size = New System.Drawing.Size(55, 30)
        Me.edRotZ_Line_to.TabIndex = 1
        Me.edRotZ_Line_to.UnderlineValue = True
        Me.edRotZ_Line_to.UnitText = " °"
        Me.edRotZ_Line_to.UseMeasurement = False
        Me.edRotZ_Line_to.UserDrawText = False
        Me.edRotZ_Line_to.UserText = ""
        Me.edRotZ_Line_to.Value = 0.0R
        Me.edRotZ_Line_to.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edRotZ_Line_to.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.edRotZ_Line_to.ValueFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edRotZ_Line_to.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edRotZ_Line_to.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'edRotZ_Line
        '
        Me.edRotZ_Line.AllowChangeValueMouseUpDown = True
        Me.edRotZ_Line.AllowInputAfterDoubleClick = True
        Me.edRotZ_Line.Caption = "Z-Axis"
        Me.edRotZ_Line.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edRotZ_Line.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edRotZ_Line.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.edRotZ_Line.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edRotZ_Line.DecimalPlaces = 0
        Me.edRotZ_Line.Default_Unit_Imperial = """"
        Me.edRotZ_Line.Default_Unit_Metric = "cm"
        Me.edRotZ_Line.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edRotZ_Line.HideCaption = False
        Me.edRotZ_Line.Increment = 1.0!
        Me.edRotZ_Line.IncrementLarge = 10.0!
        Me.edRotZ_Line.Indeterminate = False
        Me.edRotZ_Line.InternalSize = Globals.InternalSize.Med
        Me.edRotZ_Line.Location = New System.Drawing.Point(187, 31)
        Me.edRotZ_Line.MaxValue = 360.0!
        Me.edRotZ_Line.MinValue = -360.0!
        Me.edRotZ_Line.Name = "edRotZ_Line"
        Me.edRotZ_Line.ShowValueOnDisable = True
        Me.edRotZ_Line.Size = New System.Drawing.Size(55, 30)
        Me.edRotZ_Line.TabIndex = 1
        Me.edRotZ_Line.UnderlineValue = True
        Me.edRotZ_Line.UnitText = " °"
        Me.edRotZ_Line.UseMeasurement = False
        Me.edRotZ_Line.UserDrawText = False
        Me.edRotZ_Line.UserText = ""
        Me.edRotZ_Line.Value = 0.0R
        Me.edRotZ_Line.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edRotZ_Line.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.edRotZ_Line.ValueFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edRotZ_Line.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edRotZ_Line.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'edRotY_Line_to
        '
        Me.edRotY_Line_to.AllowChangeValueMouseUpDown = True
        Me.edRotY_Line_to.AllowInputAfterDoubleClick = True
        Me.edRotY_Line_to.Caption = "Y-Axis"
        Me.edRotY_Line_to.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edRotY_Line_to.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edRotY_Line_to.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.edRotY_Line_to.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edRotY_Line_to.DecimalPlaces = 0
        Me.edRotY_Line_to.Default_Unit_Imperial = """"
        Me.edRotY_Line_to.Default_Unit_Metric = "cm"
        Me.edRotY_Line_to.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edRotY_Line_to.HideCaption = False
        Me.edRotY_Line_to.Increment = 1.0!
        Me.edRotY_Line_to.IncrementLarge = 10.0!
        Me.edRotY_Line_to.Indeterminate = False
        Me.edRotY_Line_to.InternalSize = Globals.InternalSize.Med
        Me.edRotY_Line_to.Location = New System.Drawing.Point(126, 64)
        Me.edRotY_Line_to.MaxValue = 360.0!
        Me.edRotY_Line_to.MinValue = -360.0!
        Me.edRotY_Line_to.Name = "edRotY_Line_to"
        Me.edRotY_Line_to.ShowValueOnDisable = True
        Me.edRotY_Line_to.Size = New System.Drawing.Size(55, 30)
        Me.edRotY_Line_to.TabIndex = 1
        Me.edRotY_Line_to.UnderlineValue = True
        Me.edRotY_Line_to.UnitText = " °"
        Me.edRotY_Line_to.UseMeasurement = False
        Me.edRotY_Line_to.UserDrawText = False
        Me.edRotY_Line_to.UserText = ""
        Me.edRotY_Line_to.Value = 0.0R
        Me.edRotY_Line_to.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edRotY_Line_to.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.edRotY_Line_to.ValueFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edRotY_Line_to.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edRotY_Line_to.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'edRotY_Line
        '
        Me.edRotY_Line.AllowChangeValueMouseUpDown = True
        Me.edRotY_Line.AllowInputAfterDoubleClick = True
        Me.edRotY_Line.Caption = "Y-Axis"
        Me.edRotY_Line.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edRotY_Line.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edRotY_Line.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.edRotY_Line.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edRotY_Line.DecimalPlaces = 0
        Me.edRotY_Line.Default_Unit_Imperial = """"
        Me.edRotY_Line.Default_Unit_Metric = "cm"
        Me.edRotY_Line.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edRotY_Line.HideCaption = False
        Me.edRotY_Line.Increment = 1.0!
        Me.edRotY_Line.IncrementLarge = 10.0!
        Me.edRotY_Line.Indeterminate = False
        Me.edRotY_Line.InternalSize = Globals.InternalSize.Med
        Me.edRotY_Line.Location = New System.Drawing.Point(126, 31)
        Me.edRotY_Line.MaxValue = 360.0!
        Me.edRotY_Line.MinValue = -360.0!
        Me.edRotY_Line.Name = "edRotY_Line"
        Me.edRotY_Line.ShowValueOnDisable = True
        Me.edRotY_Line.Size = New System.Drawing.Size(55, 30)
        Me.edRotY_Line.TabIndex = 1
        Me.edRotY_Line.UnderlineValue = True
        Me.edRotY_Line.UnitText = " °"
        Me.edRotY_Line.UseMeasurement = False
        Me.edRotY_Line.UserDrawText = False
        Me.edRotY_Line.UserText = ""
        Me.edRotY_Line.Value = 0.0R
        Me.edRotY_Line.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edRotY_Line.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.edRotY_Line.ValueFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edRotY_Line.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edRotY_Line.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'edRotX_Line_To
        '
        Me.edRotX_Line_To.AllowChangeValueMouseUpDown = True
        Me.edRotX_Line_To.AllowInputAfterDoubleClick = True
        Me.edRotX_Line_To.Caption = "X-Axis"
        Me.edRotX_Line_To.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edRotX_Line_To.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edRotX_Line_To.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.edRotX_Line_To.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edRotX_Line_To.DecimalPlaces = 0
        Me.edRotX_Line_To.Default_Unit_Imperial = """"
        Me.edRotX_Line_To.Default_Unit_Metric = "cm"
        Me.edRotX_Line_To.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edRotX_Line_To.HideCaption = False
        Me.edRotX_Line_To.Increment = 1.0!
        Me.edRotX_Line_To.IncrementLarge = 10.0!
        Me.edRotX_Line_To.Indeterminate = False
        Me.edRotX_Line_To.InternalSize = Globals.InternalSize.Med
        Me.edRotX_Line_To.Location = New System.Drawing.Point(65, 64)
        Me.edRotX_Line_To.MaxValue = 360.0!
        Me.edRotX_Line_To.MinValue = -360.0!
        Me.edRotX_Line_To.Name = "edRotX_Line_To"
        Me.edRotX_Line_To.ShowValueOnDisable = True
        Me.edRotX_Line_To.Size = New System.Drawing.Size(55, 30)
        Me.edRotX_Line_To.TabIndex = 1
        Me.edRotX_Line_To.UnderlineValue = True
        Me.edRotX_Line_To.UnitText = " °"
        Me.edRotX_Line_To.UseMeasurement = False
        Me.edRotX_Line_To.UserDrawText = False
        Me.edRotX_Line_To.UserText = ""
        Me.edRotX_Line_To.Value = 0.0R
        Me.edRotX_Line_To.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edRotX_Line_To.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.edRotX_Line_To.ValueFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edRotX_Line_To.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edRotX_Line_To.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'edRotX_Line
        '
        Me.edRotX_Line.AllowChangeValueMouseUpDown = True
        Me.edRotX_Line.AllowInputAfterDoubleClick = True
        Me.edRotX_Line.Caption = "X-Axis"
        Me.edRotX_Line.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edRotX_Line.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edRotX_Line.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.edRotX_Line.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edRotX_Line.DecimalPlaces = 0
        Me.edRotX_Line.Default_Unit_Imperial = """"
        Me.edRotX_Line.Default_Unit_Metric = "cm"
        Me.edRotX_Line.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edRotX_Line.HideCaption = False
        Me.edRotX_Line.Increment = 1.0!
        Me.edRotX_Line.IncrementLarge = 10.0!
        Me.edRotX_Line.Indeterminate = False
        Me.edRotX_Line.InternalSize = Globals.InternalSize.Med
        Me.edRotX_Line.Location = New System.Drawing.Point(65, 31)
        Me.edRotX_Line.MaxValue = 360.0!
        Me.edRotX_Line.MinValue = -360.0!
        Me.edRotX_Line.Name = "edRotX_Line"
        Me.edRotX_Line.ShowValueOnDisable = True
        Me.edRotX_Line.Size = New System.Drawing.Size(55, 30)
        Me.edRotX_Line.TabIndex = 1
        Me.edRotX_Line.UnderlineValue = True
        Me.edRotX_Line.UnitText = " °"
        Me.edRotX_Line.UseMeasurement = False
        Me.edRotX_Line.UserDrawText = False
        Me.edRotX_Line.UserText = ""
        Me.edRotX_Line.Value = 0.0R
        Me.edRotX_Line.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edRotX_Line.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.edRotX_Line.ValueFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edRotX_Line.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edRotX_Line.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'CollapsePanel1
        '
        Me.CollapsePanel1.Collapsed = False
        Me.CollapsePanel1.Controls.Add(Me.Label24)
        Me.CollapsePanel1.Controls.Add(Me.rbLineArrangeMode)
        Me.CollapsePanel1.Controls.Add(Me.edPosZ_Line)
        Me.CollapsePanel1.Controls.Add(Me.edPosY_Line)
        Me.CollapsePanel1.Controls.Add(Me.edPosX_Line)
        Me.CollapsePanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CollapsePanel1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CollapsePanel1.HeaderColorDown = System.Drawing.SystemColors.ControlDark
        Me.CollapsePanel1.HeaderColorUp = System.Drawing.SystemColors.ControlDark
        Me.CollapsePanel1.HeaderFontColor = System.Drawing.SystemColors.ControlText
        Me.CollapsePanel1.HeaderHeight = 15.0!
        Me.CollapsePanel1.HeaderText = "Positions"
        Me.CollapsePanel1.Location = New System.Drawing.Point(3, 3)
        Me.CollapsePanel1.Name = "CollapsePanel1"
        Me.CollapsePanel1.Size = New System.Drawing.Size(300, 80)
        Me.CollapsePanel1.TabIndex = 0
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(10, 21)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(45, 13)
        Me.Label24.TabIndex = 3
        Me.Label24.Text = "Origin:"
        '
        'rbLineArrangeMode
        '
        Me.rbLineArrangeMode.AllowDrawControlBoxes = False
        Me.rbLineArrangeMode.ButtonAutoSize = True
        Me.rbLineArrangeMode.ButtonWidth = 96
        Me.rbLineArrangeMode.DrawText = False
        Me.rbLineArrangeMode.IconSize = 16
        Me.rbLineArrangeMode.Location = New System.Drawing.Point(65, 16)
        Me.rbLineArrangeMode.MultiSelect = False
        Me.rbLineArrangeMode.Name = "rbLineArrangeMode"
        Me.rbLineArrangeMode.SelectedIndex = 0
        Me.rbLineArrangeMode.Size = New System.Drawing.Size(88, 24)
        Me.rbLineArrangeMode.TabIndex = 2
        '
        'edPosZ_Line
        '
        Me.edPosZ_Line.AllowChangeValueMouseUpDown = True
        Me.edPosZ_Line.AllowInputAfterDoubleClick = True
        Me.edPosZ_Line.Caption = "Z-Axis"
        Me.edPosZ_Line.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edPosZ_Line.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edPosZ_Line.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.edPosZ_Line.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edPosZ_Line.DecimalPlaces = 0
        Me.edPosZ_Line.Default_Unit_Imperial = """"
        Me.edPosZ_Line.Default_Unit_Metric = "cm"
        Me.edPosZ_Line.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edPosZ_Line.HideCaption = False
        Me.edPosZ_Line.Increment = 1.0!
        Me.edPosZ_Line.IncrementLarge = 10.0!
        Me.edPosZ_Line.Indeterminate = False
        Me.edPosZ_Line.InternalSize = Globals.InternalSize.Med
        Me.edPosZ_Line.Location = New System.Drawing.Point(126, 44)
        Me.edPosZ_Line.MaxValue = 50000.0!
        Me.edPosZ_Line.MinValue = -50000.0!
        Me.edPosZ_Line.Name = "edPosZ_Line"
        Me.edPosZ_Line.ShowValueOnDisable = True
        Me.edPosZ_Line.Size = New System.Drawing.Size(55, 30)
        Me.edPosZ_Line.TabIndex = 1
        Me.edPosZ_Line.UnderlineValue = True
        Me.edPosZ_Line.UnitText = ""
        Me.edPosZ_Line.UseMeasurement = True
        Me.edPosZ_Line.UserDrawText = False
        Me.edPosZ_Line.UserText = ""
        Me.edPosZ_Line.Value = 0.0R
        Me.edPosZ_Line.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edPosZ_Line.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.edPosZ_Line.ValueFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edPosZ_Line.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edPosZ_Line.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'edPosY_Line
        '
        Me.edPosY_Line.AllowChangeValueMouseUpDown = True
        Me.edPosY_Line.AllowInputAfterDoubleClick = True
        Me.edPosY_Line.Caption = "Y-Axis"
        Me.edPosY_Line.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edPosY_Line.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edPosY_Line.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.edPosY_Line.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edPosY_Line.DecimalPlaces = 0
        Me.edPosY_Line.Default_Unit_Imperial = """"
        Me.edPosY_Line.Default_Unit_Metric = "cm"
        Me.edPosY_Line.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edPosY_Line.HideCaption = False
        Me.edPosY_Line.Increment = 1.0!
        Me.edPosY_Line.IncrementLarge = 10.0!
        Me.edPosY_Line.Indeterminate = False
        Me.edPosY_Line.InternalSize = Globals.InternalSize.Med
        Me.edPosY_Line.Location = New System.Drawing.Point(65, 44)
        Me.edPosY_Line.MaxValue = 50000.0!
        Me.edPosY_Line.MinValue = -50000.0!
        Me.edPosY_Line.Name = "edPosY_Line"
        Me.edPosY_Line.ShowValueOnDisable = True
        Me.edPosY_Line.Size = New System.Drawing.Size(55, 30)
        Me.edPosY_Line.TabIndex = 1
        Me.edPosY_Line.UnderlineValue = True
        Me.edPosY_Line.UnitText = ""
        Me.edPosY_Line.UseMeasurement = True
        Me.edPosY_Line.UserDrawText = False
        Me.edPosY_Line.UserText = ""
        Me.edPosY_Line.Value = 0.0R
        Me.edPosY_Line.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edPosY_Line.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.edPosY_Line.ValueFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edPosY_Line.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edPosY_Line.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'edPosX_Line
        '
        Me.edPosX_Line.AllowChangeValueMouseUpDown = True
        Me.edPosX_Line.AllowInputAfterDoubleClick = True
        Me.edPosX_Line.Caption = "X-Axis"
        Me.edPosX_Line.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edPosX_Line.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edPosX_Line.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.edPosX_Line.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edPosX_Line.DecimalPlaces = 0
        Me.edPosX_Line.Default_Unit_Imperial = """"
        Me.edPosX_Line.Default_Unit_Metric = "cm"
        Me.edPosX_Line.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edPosX_Line.HideCaption = False
        Me.edPosX_Line.Increment = 1.0!
        Me.edPosX_Line.IncrementLarge = 10.0!
        Me.edPosX_Line.Indeterminate = False
        Me.edPosX_Line.InternalSize = Globals.InternalSize.Med
        Me.edPosX_Line.Location = New System.Drawing.Point(4, 44)
        Me.edPosX_Line.MaxValue = 50000.0!
        Me.edPosX_Line.MinValue = -50000.0!
        Me.edPosX_Line.Name = "edPosX_Line"
        Me.edPosX_Line.ShowValueOnDisable = True
        Me.edPosX_Line.Size = New System.Drawing.Size(55, 30)
        Me.edPosX_Line.TabIndex = 1
        Me.edPosX_Line.UnderlineValue = True
        Me.edPosX_Line.UnitText = ""
        Me.edPosX_Line.UseMeasurement = True
        Me.edPosX_Line.UserDrawText = False
        Me.edPosX_Line.UserText = ""
        Me.edPosX_Line.Value = 100.0R
        Me.edPosX_Line.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edPosX_Line.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.edPosX_Line.ValueFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edPosX_Line.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edPosX_Line.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Panel3)
        Me.TabPage2.Controls.Add(Me.CollapsePanel4)
        Me.TabPage2.Controls.Add(Me.CollapsePanel3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(306, 390)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Circle"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.cbRealtimeCircle)
        Me.Panel3.Controls.Add(Me.btnArrangeCircle)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(3, 185)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(300, 47)
        Me.Panel3.TabIndex = 6
        '
        'cbRealtimeCircle
        '
        Me.cbRealtimeCircle.AutoSize = True
        Me.cbRealtimeCircle.Location = New System.Drawing.Point(105, 16)
        Me.cbRealtimeCircle.Name = "cbRealtimeCircle"
        Me.cbRealtimeCircle.Size = New System.Drawing.Size(105, 17)
        Me.cbRealtimeCircle.TabIndex = 5
        Me.cbRealtimeCircle.Text = "Realtime Update"
        Me.cbRealtimeCircle.UseVisualStyleBackColor = True
        '
        'btnArrangeCircle
        '
        Me.btnArrangeCircle.Location = New System.Drawing.Point(8, 9)
        Me.btnArrangeCircle.Name = "btnArrangeCircle"
        Me.btnArrangeCircle.Size = New System.Drawing.Size(91, 29)
        Me.btnArrangeCircle.TabIndex = 4
        Me.btnArrangeCircle.Text = "Arrange"
        Me.btnArrangeCircle.UseVisualStyleBackColor = True
        '
        'CollapsePanel4
        '
        Me.CollapsePanel4.Collapsed = False
        Me.CollapsePanel4.Controls.Add(Me.cbAnglesActiveCircle)
        Me.CollapsePanel4.Controls.Add(Me.edRotZCircle)
        Me.CollapsePanel4.Controls.Add(Me.edRotYCircle)
        Me.CollapsePanel4.Controls.Add(Me.edRotXCircle)
        Me.CollapsePanel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.CollapsePanel4.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CollapsePanel4.HeaderColorDown = System.Drawing.SystemColors.ControlDark
        Me.CollapsePanel4.HeaderColorUp = System.Drawing.SystemColors.ControlDark
        Me.CollapsePanel4.HeaderFontColor = System.Drawing.SystemColors.ControlText
        Me.CollapsePanel4.HeaderHeight = 15.0!
        Me.CollapsePanel4.HeaderText = "Angles Offsets"
        Me.CollapsePanel4.Location = New System.Drawing.Point(3, 94)
        Me.CollapsePanel4.Name = "CollapsePanel4"
        Me.CollapsePanel4.Size = New System.Drawing.Size(300, 91)
        Me.CollapsePanel4.TabIndex = 2
        '
        'cbAnglesActiveCircle
        '
        Me.cbAnglesActiveCircle.AutoSize = True
        Me.cbAnglesActiveCircle.Checked = True
        Me.cbAnglesActiveCircle.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbAnglesActiveCircle.Location = New System.Drawing.Point(18, 20)
        Me.cbAnglesActiveCircle.Name = "cbAnglesActiveCircle"
        Me.cbAnglesActiveCircle.Size = New System.Drawing.Size(56, 17)
        Me.cbAnglesActiveCircle.TabIndex = 5
        Me.cbAnglesActiveCircle.Text = "Active"
        Me.cbAnglesActiveCircle.UseVisualStyleBackColor = True
        '
        'edRotZCircle
        '
        Me.edRotZCircle.AllowChangeValueMouseUpDown = True
        Me.edRotZCircle.AllowInputAfterDoubleClick = True
        Me.edRotZCircle.Caption = "Z-Axis"
        Me.edRotZCircle.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edRotZCircle.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edRotZCircle.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.edRotZCircle.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edRotZCircle.DecimalPlaces = 0
        Me.edRotZCircle.Default_Unit_Imperial = """"
        Me.edRotZCircle.Default_Unit_Metric = "cm"
        Me.edRotZCircle.HideCaption = False
        Me.edRotZCircle.Increment = 1.0!
        Me.edRotZCircle.IncrementLarge = 10.0!
        Me.edRotZCircle.Indeterminate = False
        Me.edRotZCircle.InternalSize = Globals.InternalSize.Med
        Me.edRotZCircle.Location = New System.Drawing.Point(130, 43)
        Me.edRotZCircle.MaxValue = 360.0!
        Me.edRotZCircle.MinValue = -360.0!
        Me.edRotZCircle.Name = "edRotZCircle"
        Me.edRotZCircle.ShowValueOnDisable = True
        Me.edRotZCircle.Size = New System.Drawing.Size(55, 32)
        Me.edRotZCircle.TabIndex = 2
        Me.edRotZCircle.UnderlineValue = True
        Me.edRotZCircle.UnitText = " °"
        Me.edRotZCircle.UseMeasurement = False
        Me.edRotZCircle.UserDrawText = False
        Me.edRotZCircle.UserText = ""
        Me.edRotZCircle.Value = 0.0R
        Me.edRotZCircle.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edRotZCircle.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.edRotZCircle.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edRotZCircle.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edRotZCircle.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'edRotYCircle
        '
        Me.edRotYCircle.AllowChangeValueMouseUpDown = True
        Me.edRotYCircle.AllowInputAfterDoubleClick = True
        Me.edRotYCircle.Caption = "Y-Axis"
        Me.edRotYCircle.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edRotYCircle.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edRotYCircle.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.edRotYCircle.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edRotYCircle.DecimalPlaces = 0
        Me.edRotYCircle.Default_Unit_Imperial = """"
        Me.edRotYCircle.Default_Unit_Metric = "cm"
        Me.edRotYCircle.HideCaption = False
        Me.edRotYCircle.Increment = 1.0!
        Me.edRotYCircle.IncrementLarge = 10.0!
        Me.edRotYCircle.Indeterminate = False
        Me.edRotYCircle.InternalSize = Globals.InternalSize.Med
        Me.edRotYCircle.Location = New System.Drawing.Point(69, 43)
        Me.edRotYCircle.MaxValue = 360.0!
        Me.edRotYCircle.MinValue = -360.0!
        Me.edRotYCircle.Name = "edRotYCircle"
        Me.edRotYCircle.ShowValueOnDisable = True
        Me.edRotYCircle.Size = New System.Drawing.Size(55, 32)
        Me.edRotYCircle.TabIndex = 3
        Me.edRotYCircle.UnderlineValue = True
        Me.edRotYCircle.UnitText = " °"
        Me.edRotYCircle.UseMeasurement = False
        Me.edRotYCircle.UserDrawText = False
        Me.edRotYCircle.UserText = ""
        Me.edRotYCircle.Value = 0.0R
        Me.edRotYCircle.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edRotYCircle.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.edRotYCircle.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edRotYCircle.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edRotYCircle.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'edRotXCircle
        '
        Me.edRotXCircle.AllowChangeValueMouseUpDown = True
        Me.edRotXCircle.AllowInputAfterDoubleClick = True
        Me.edRotXCircle.Caption = "X-Axis"
        Me.edRotXCircle.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edRotXCircle.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edRotXCircle.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.edRotXCircle.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edRotXCircle.DecimalPlaces = 0
        Me.edRotXCircle.Default_Unit_Imperial = """"
        Me.edRotXCircle.Default_Unit_Metric = "cm"
        Me.edRotXCircle.HideCaption = False
        Me.edRotXCircle.Increment = 1.0!
        Me.edRotXCircle.IncrementLarge = 10.0!
        Me.edRotXCircle.Indeterminate = False
        Me.edRotXCircle.InternalSize = Globals.InternalSize.Med
        Me.edRotXCircle.Location = New System.Drawing.Point(8, 43)
        Me.edRotXCircle.MaxValue = 360.0!
        Me.edRotXCircle.MinValue = -360.0!
        Me.edRotXCircle.Name = "edRotXCircle"
        Me.edRotXCircle.ShowValueOnDisable = True
        Me.edRotXCircle.Size = New System.Drawing.Size(55, 32)
        Me.edRotXCircle.TabIndex = 4
        Me.edRotXCircle.UnderlineValue = True
        Me.edRotXCircle.UnitText = " °"
        Me.edRotXCircle.UseMeasurement = False
        Me.edRotXCircle.UserDrawText = False
        Me.edRotXCircle.UserText = ""
        Me.edRotXCircle.Value = 0.0R
        Me.edRotXCircle.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edRotXCircle.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.edRotXCircle.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edRotXCircle.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edRotXCircle.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'CollapsePanel3
        '
        Me.CollapsePanel3.Collapsed = False
        Me.CollapsePanel3.Controls.Add(Me.Label3)
        Me.CollapsePanel3.Controls.Add(Me.Label2)
        Me.CollapsePanel3.Controls.Add(Me.Label1)
        Me.CollapsePanel3.Controls.Add(Me.rbZAxisCircle)
        Me.CollapsePanel3.Controls.Add(Me.rbYAxisCircle)
        Me.CollapsePanel3.Controls.Add(Me.rbXAxisCircle)
        Me.CollapsePanel3.Controls.Add(Me.edStopCircle)
        Me.CollapsePanel3.Controls.Add(Me.edStartCircle)
        Me.CollapsePanel3.Controls.Add(Me.edRadiusCircle)
        Me.CollapsePanel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.CollapsePanel3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CollapsePanel3.HeaderColorDown = System.Drawing.SystemColors.ControlDark
        Me.CollapsePanel3.HeaderColorUp = System.Drawing.SystemColors.ControlDark
        Me.CollapsePanel3.HeaderFontColor = System.Drawing.SystemColors.ControlText
        Me.CollapsePanel3.HeaderHeight = 15.0!
        Me.CollapsePanel3.HeaderText = "Positions"
        Me.CollapsePanel3.Location = New System.Drawing.Point(3, 3)
        Me.CollapsePanel3.Name = "CollapsePanel3"
        Me.CollapsePanel3.Size = New System.Drawing.Size(300, 91)
        Me.CollapsePanel3.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(15, 65)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "End:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(15, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Start:"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(15, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Radius:"
        '
        'rbZAxisCircle
        '
        Me.rbZAxisCircle.AutoSize = True
        Me.rbZAxisCircle.Location = New System.Drawing.Point(199, 65)
        Me.rbZAxisCircle.Name = "rbZAxisCircle"
        Me.rbZAxisCircle.Size = New System.Drawing.Size(55, 17)
        Me.rbZAxisCircle.TabIndex = 3
        Me.rbZAxisCircle.Text = "Z-Axis"
        Me.rbZAxisCircle.UseVisualStyleBackColor = True
        '
        'rbYAxisCircle
        '
        Me.rbYAxisCircle.AutoSize = True
        Me.rbYAxisCircle.Checked = True
        Me.rbYAxisCircle.Location = New System.Drawing.Point(200, 44)
        Me.rbYAxisCircle.Name = "rbYAxisCircle"
        Me.rbYAxisCircle.Size = New System.Drawing.Size(54, 17)
        Me.rbYAxisCircle.TabIndex = 3
        Me.rbYAxisCircle.TabStop = True
        Me.rbYAxisCircle.Text = "Y-Axis"
        Me.rbYAxisCircle.UseVisualStyleBackColor = True
        '
        'rbXAxisCircle
        '
        Me.rbXAxisCircle.AutoSize = True
        Me.rbXAxisCircle.Location = New System.Drawing.Point(200, 23)
        Me.rbXAxisCircle.Name = "rbXAxisCircle"
        Me.rbXAxisCircle.Size = New System.Drawing.Size(55, 17)
        Me.rbXAxisCircle.TabIndex = 2
        Me.rbXAxisCircle.Text = "X-Axis"
        Me.rbXAxisCircle.UseVisualStyleBackColor = True
        '
        'edStopCircle
        '
        Me.edStopCircle.AllowChangeValueMouseUpDown = True
        Me.edStopCircle.AllowInputAfterDoubleClick = True
        Me.edStopCircle.Caption = ""
        Me.edStopCircle.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edStopCircle.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edStopCircle.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.edStopCircle.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edStopCircle.DecimalPlaces = 0
        Me.edStopCircle.Default_Unit_Imperial = """"
        Me.edStopCircle.Default_Unit_Metric = "cm"
        Me.edStopCircle.HideCaption = True
        Me.edStopCircle.Increment = 1.0!
        Me.edStopCircle.IncrementLarge = 10.0!
        Me.edStopCircle.Indeterminate = False
        Me.edStopCircle.InternalSize = Globals.InternalSize.Med
        Me.edStopCircle.Location = New System.Drawing.Point(80, 65)
        Me.edStopCircle.MaxValue = 50000.0!
        Me.edStopCircle.MinValue = -50000.0!
        Me.edStopCircle.Name = "edStopCircle"
        Me.edStopCircle.ShowValueOnDisable = True
        Me.edStopCircle.Size = New System.Drawing.Size(76, 15)
        Me.edStopCircle.TabIndex = 1
        Me.edStopCircle.UnderlineValue = True
        Me.edStopCircle.UnitText = " °"
        Me.edStopCircle.UseMeasurement = False
        Me.edStopCircle.UserDrawText = False
        Me.edStopCircle.UserText = ""
        Me.edStopCircle.Value = 360.0R
        Me.edStopCircle.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edStopCircle.ValueBackgroundColor = System.Drawing.SystemColors.Window
        Me.edStopCircle.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edStopCircle.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edStopCircle.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'edStartCircle
        '
        Me.edStartCircle.AllowChangeValueMouseUpDown = True
        Me.edStartCircle.AllowInputAfterDoubleClick = True
        Me.edStartCircle.Caption = ""
        Me.edStartCircle.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edStartCircle.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edStartCircle.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.edStartCircle.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edStartCircle.DecimalPlaces = 0
        Me.edStartCircle.Default_Unit_Imperial = """"
        Me.edStartCircle.Default_Unit_Metric = "cm"
        Me.edStartCircle.HideCaption = True
        Me.edStartCircle.Increment = 1.0!
        Me.edStartCircle.IncrementLarge = 10.0!
        Me.edStartCircle.Indeterminate = False
        Me.edStartCircle.InternalSize = Globals.InternalSize.Med
        Me.edStartCircle.Location = New System.Drawing.Point(80, 44)
        Me.edStartCircle.MaxValue = 50000.0!
        Me.edStartCircle.MinValue = -50000.0!
        Me.edStartCircle.Name = "edStartCircle"
        Me.edStartCircle.ShowValueOnDisable = True
        Me.edStartCircle.Size = New System.Drawing.Size(76, 15)
        Me.edStartCircle.TabIndex = 1
        Me.edStartCircle.UnderlineValue = True
        Me.edStartCircle.UnitText = " °"
        Me.edStartCircle.UseMeasurement = False
        Me.edStartCircle.UserDrawText = False
        Me.edStartCircle.UserText = ""
        Me.edStartCircle.Value = 0.0R
        Me.edStartCircle.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edStartCircle.ValueBackgroundColor = System.Drawing.SystemColors.Window
        Me.edStartCircle.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edStartCircle.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edStartCircle.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'edRadiusCircle
        '
        Me.edRadiusCircle.AllowChangeValueMouseUpDown = True
        Me.edRadiusCircle.AllowInputAfterDoubleClick = True
        Me.edRadiusCircle.Caption = ""
        Me.edRadiusCircle.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edRadiusCircle.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edRadiusCircle.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.edRadiusCircle.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edRadiusCircle.DecimalPlaces = 0
        Me.edRadiusCircle.Default_Unit_Imperial = """"
        Me.edRadiusCircle.Default_Unit_Metric = "cm"
        Me.edRadiusCircle.HideCaption = True
        Me.edRadiusCircle.Increment = 1.0!
        Me.edRadiusCircle.IncrementLarge = 10.0!
        Me.edRadiusCircle.Indeterminate = False
        Me.edRadiusCircle.InternalSize = Globals.InternalSize.Med
        Me.edRadiusCircle.Location = New System.Drawing.Point(80, 23)
        Me.edRadiusCircle.MaxValue = 50000.0!
        Me.edRadiusCircle.MinValue = -50000.0!
        Me.edRadiusCircle.Name = "edRadiusCircle"
        Me.edRadiusCircle.ShowValueOnDisable = True
        Me.edRadiusCircle.Size = New System.Drawing.Size(76, 15)
        Me.edRadiusCircle.TabIndex = 1
        Me.edRadiusCircle.UnderlineValue = True
        Me.edRadiusCircle.UnitText = ""
        Me.edRadiusCircle.UseMeasurement = True
        Me.edRadiusCircle.UserDrawText = False
        Me.edRadiusCircle.UserText = ""
        Me.edRadiusCircle.Value = 500.0R
        Me.edRadiusCircle.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edRadiusCircle.ValueBackgroundColor = System.Drawing.SystemColors.Window
        Me.edRadiusCircle.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edRadiusCircle.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edRadiusCircle.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Panel1)
        Me.TabPage3.Controls.Add(Me.CollapsePanel9)
        Me.TabPage3.Controls.Add(Me.CollapsePanel8)
        Me.TabPage3.Controls.Add(Me.CollapsePanel7)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(306, 390)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Matrix"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cbRealtimeMatrix)
        Me.Panel1.Controls.Add(Me.btnArrangeMatrix)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(3, 291)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(300, 46)
        Me.Panel1.TabIndex = 4
        '
        'cbRealtimeMatrix
        '
        Me.cbRealtimeMatrix.AutoSize = True
        Me.cbRealtimeMatrix.Location = New System.Drawing.Point(122, 13)
        Me.cbRealtimeMatrix.Name = "cbRealtimeMatrix"
        Me.cbRealtimeMatrix.Size = New System.Drawing.Size(105, 17)
        Me.cbRealtimeMatrix.TabIndex = 7
        Me.cbRealtimeMatrix.Text = "Realtime Update"
        Me.cbRealtimeMatrix.UseVisualStyleBackColor = True
        '
        'btnArrangeMatrix
        '
        Me.btnArrangeMatrix.Location = New System.Drawing.Point(15, 6)
        Me.btnArrangeMatrix.Name = "btnArrangeMatrix"
        Me.btnArrangeMatrix.Size = New System.Drawing.Size(91, 29)
        Me.btnArrangeMatrix.TabIndex = 6
        Me.btnArrangeMatrix.Text = "Arrange"
        Me.btnArrangeMatrix.UseVisualStyleBackColor = True
        '
        'CollapsePanel9
        '
        Me.CollapsePanel9.Collapsed = False
        Me.CollapsePanel9.Controls.Add(Me.Label15)
        Me.CollapsePanel9.Controls.Add(Me.edMatrixRotZ)
        Me.CollapsePanel9.Controls.Add(Me.Label16)
        Me.CollapsePanel9.Controls.Add(Me.edMatrixRotY)
        Me.CollapsePanel9.Controls.Add(Me.Label17)
        Me.CollapsePanel9.Controls.Add(Me.edMatrixRotX)
        Me.CollapsePanel9.Controls.Add(Me.Label18)
        Me.CollapsePanel9.Controls.Add(Me.edMatrixOffsetZ)
        Me.CollapsePanel9.Controls.Add(Me.Label19)
        Me.CollapsePanel9.Controls.Add(Me.edMatrixOffsetY)
        Me.CollapsePanel9.Controls.Add(Me.Label23)
        Me.CollapsePanel9.Controls.Add(Me.edMatrixOffsetX)
        Me.CollapsePanel9.Dock = System.Windows.Forms.DockStyle.Top
        Me.CollapsePanel9.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CollapsePanel9.HeaderColorDown = System.Drawing.SystemColors.ControlDark
        Me.CollapsePanel9.HeaderColorUp = System.Drawing.SystemColors.ControlDark
        Me.CollapsePanel9.HeaderFontColor = System.Drawing.SystemColors.ControlText
        Me.CollapsePanel9.HeaderHeight = 15.0!
        Me.CollapsePanel9.HeaderText = "Random Offsets"
        Me.CollapsePanel9.Location = New System.Drawing.Point(3, 201)
        Me.CollapsePanel9.Name = "CollapsePanel9"
        Me.CollapsePanel9.Size = New System.Drawing.Size(300, 90)
        Me.CollapsePanel9.TabIndex = 3
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(156, 70)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(59, 13)
        Me.Label15.TabIndex = 16
        Me.Label15.Text = "Rot. Z:"
        '
        'edMatrixRotZ
        '
        Me.edMatrixRotZ.AllowChangeValueMouseUpDown = True
        Me.edMatrixRotZ.AllowInputAfterDoubleClick = True
        Me.edMatrixRotZ.Caption = ""
        Me.edMatrixRotZ.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edMatrixRotZ.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edMatrixRotZ.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.edMatrixRotZ.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edMatrixRotZ.DecimalPlaces = 0
        Me.edMatrixRotZ.Default_Unit_Imperial = """"
        Me.edMatrixRotZ.Default_Unit_Metric = "cm"
        Me.edMatrixRotZ.HideCaption = True
        Me.edMatrixRotZ.Increment = 1.0!
        Me.edMatrixRotZ.IncrementLarge = 10.0!
        Me.edMatrixRotZ.Indeterminate = False
        Me.edMatrixRotZ.InternalSize = Globals.InternalSize.Med
        Me.edMatrixRotZ.Location = New System.Drawing.Point(221, 70)
        Me.edMatrixRotZ.MaxValue = 360.0!
        Me.edMatrixRotZ.MinValue = -360.0!
        Me.edMatrixRotZ.Name = "edMatrixRotZ"
        Me.edMatrixRotZ.ShowValueOnDisable = True
        Me.edMatrixRotZ.Size = New System.Drawing.Size(52, 15)
        Me.edMatrixRotZ.TabIndex = 15
        Me.edMatrixRotZ.UnderlineValue = True
        Me.edMatrixRotZ.UnitText = "°"
        Me.edMatrixRotZ.UseMeasurement = False
        Me.edMatrixRotZ.UserDrawText = False
        Me.edMatrixRotZ.UserText = ""
        Me.edMatrixRotZ.Value = 0.0R
        Me.edMatrixRotZ.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edMatrixRotZ.ValueBackgroundColor = System.Drawing.SystemColors.Window
        Me.edMatrixRotZ.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edMatrixRotZ.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edMatrixRotZ.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(156, 49)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(59, 13)
        Me.Label16.TabIndex = 14
        Me.Label16.Text = "Rot. Y:"
        '
        'edMatrixRotY
        '
        Me.edMatrixRotY.AllowChangeValueMouseUpDown = True
        Me.edMatrixRotY.AllowInputAfterDoubleClick = True
        Me.edMatrixRotY.Caption = ""
        Me.edMatrixRotY.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edMatrixRotY.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edMatrixRotY.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.edMatrixRotY.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edMatrixRotY.DecimalPlaces = 0
        Me.edMatrixRotY.Default_Unit_Imperial = """"
        Me.edMatrixRotY.Default_Unit_Metric = "cm"
        Me.edMatrixRotY.HideCaption = True
        Me.edMatrixRotY.Increment = 1.0!
        Me.edMatrixRotY.IncrementLarge = 10.0!
        Me.edMatrixRotY.Indeterminate = False
        Me.edMatrixRotY.InternalSize = Globals.InternalSize.Med
        Me.edMatrixRotY.Location = New System.Drawing.Point(221, 49)
        Me.edMatrixRotY.MaxValue = 360.0!
        Me.edMatrixRotY.MinValue = -360.0!
        Me.edMatrixRotY.Name = "edMatrixRotY"
        Me.edMatrixRotY.ShowValueOnDisable = True
        Me.edMatrixRotY.Size = New System.Drawing.Size(52, 15)
        Me.edMatrixRotY.TabIndex = 13
        Me.edMatrixRotY.UnderlineValue = True
        Me.edMatrixRotY.UnitText = "°"
        Me.edMatrixRotY.UseMeasurement = False
        Me.edMatrixRotY.UserDrawText = False
        Me.edMatrixRotY.UserText = ""
        Me.edMatrixRotY.Value = 0.0R
        Me.edMatrixRotY.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edMatrixRotY.ValueBackgroundColor = System.Drawing.SystemColors.Window
        Me.edMatrixRotY.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edMatrixRotY.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edMatrixRotY.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(156, 28)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(59, 13)
        Me.Label17.TabIndex = 12
        Me.Label17.Text = "Rot. X:"
        '
        'edMatrixRotX
        '
        Me.edMatrixRotX.AllowChangeValueMouseUpDown = True
        Me.edMatrixRotX.AllowInputAfterDoubleClick = True
        Me.edMatrixRotX.Caption = ""
        Me.edMatrixRotX.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edMatrixRotX.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edMatrixRotX.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.edMatrixRotX.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edMatrixRotX.DecimalPlaces = 0
        Me.edMatrixRotX.Default_Unit_Imperial = """"
        Me.edMatrixRotX.Default_Unit_Metric = "cm"
        Me.edMatrixRotX.HideCaption = True
        Me.edMatrixRotX.Increment = 1.0!
        Me.edMatrixRotX.IncrementLarge = 10.0!
        Me.edMatrixRotX.Indeterminate = False
        Me.edMatrixRotX.InternalSize = Globals.InternalSize.Med
        Me.edMatrixRotX.Location = New System.Drawing.Point(221, 28)
        Me.edMatrixRotX.MaxValue = 360.0!
        Me.edMatrixRotX.MinValue = -360.0!
        Me.edMatrixRotX.Name = "edMatrixRotX"
        Me.edMatrixRotX.ShowValueOnDisable = True
        Me.edMatrixRotX.Size = New System.Drawing.Size(52, 15)
        Me.edMatrixRotX.TabIndex = 11
        Me.edMatrixRotX.UnderlineValue = True
        Me.edMatrixRotX.UnitText = "°"
        Me.edMatrixRotX.UseMeasurement = False
        Me.edMatrixRotX.UserDrawText = False
        Me.edMatrixRotX.UserText = ""
        Me.edMatrixRotX.Value = 0.0R
        Me.edMatrixRotX.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edMatrixRotX.ValueBackgroundColor = System.Drawing.SystemColors.Window
        Me.edMatrixRotX.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edMatrixRotX.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edMatrixRotX.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(12, 70)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(59, 13)
        Me.Label18.TabIndex = 10
        Me.Label18.Text = "Offset Z:"
        '
        'edMatrixOffsetZ
        '
        Me.edMatrixOffsetZ.AllowChangeValueMouseUpDown = True
        Me.edMatrixOffsetZ.AllowInputAfterDoubleClick = True
        Me.edMatrixOffsetZ.Caption = ""
        Me.edMatrixOffsetZ.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edMatrixOffsetZ.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edMatrixOffsetZ.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.edMatrixOffsetZ.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edMatrixOffsetZ.DecimalPlaces = 0
        Me.edMatrixOffsetZ.Default_Unit_Imperial = """"
        Me.edMatrixOffsetZ.Default_Unit_Metric = "cm"
        Me.edMatrixOffsetZ.HideCaption = True
        Me.edMatrixOffsetZ.Increment = 1.0!
        Me.edMatrixOffsetZ.IncrementLarge = 10.0!
        Me.edMatrixOffsetZ.Indeterminate = False
        Me.edMatrixOffsetZ.InternalSize = Globals.InternalSize.Med
        Me.edMatrixOffsetZ.Location = New System.Drawing.Point(77, 70)
        Me.edMatrixOffsetZ.MaxValue = 50000.0!
        Me.edMatrixOffsetZ.MinValue = -50000.0!
        Me.edMatrixOffsetZ.Name = "edMatrixOffsetZ"
        Me.edMatrixOffsetZ.ShowValueOnDisable = True
        Me.edMatrixOffsetZ.Size = New System.Drawing.Size(58, 15)
        Me.edMatrixOffsetZ.TabIndex = 9
        Me.edMatrixOffsetZ.UnderlineValue = True
        Me.edMatrixOffsetZ.UnitText = ""
        Me.edMatrixOffsetZ.UseMeasurement = True
        Me.edMatrixOffsetZ.UserDrawText = False
        Me.edMatrixOffsetZ.UserText = ""
        Me.edMatrixOffsetZ.Value = 0.0R
        Me.edMatrixOffsetZ.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edMatrixOffsetZ.ValueBackgroundColor = System.Drawing.SystemColors.Window
        Me.edMatrixOffsetZ.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edMatrixOffsetZ.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edMatrixOffsetZ.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(12, 49)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(59, 13)
        Me.Label19.TabIndex = 8
        Me.Label19.Text = "Offset Y:"
        '
        'edMatrixOffsetY
        '
        Me.edMatrixOffsetY.AllowChangeValueMouseUpDown = True
        Me.edMatrixOffsetY.AllowInputAfterDoubleClick = True
        Me.edMatrixOffsetY.Caption = ""
        Me.edMatrixOffsetY.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edMatrixOffsetY.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edMatrixOffsetY.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.edMatrixOffsetY.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edMatrixOffsetY.DecimalPlaces = 0
        Me.edMatrixOffsetY.Default_Unit_Imperial = """"
        Me.edMatrixOffsetY.Default_Unit_Metric = "cm"
        Me.edMatrixOffsetY.HideCaption = True
        Me.edMatrixOffsetY.Increment = 1.0!
        Me.edMatrixOffsetY.IncrementLarge = 10.0!
        Me.edMatrixOffsetY.Indeterminate = False
        Me.edMatrixOffsetY.InternalSize = Globals.InternalSize.Med
        Me.edMatrixOffsetY.Location = New System.Drawing.Point(77, 49)
        Me.edMatrixOffsetY.MaxValue = 50000.0!
        Me.edMatrixOffsetY.MinValue = -50000.0!
        Me.edMatrixOffsetY.Name = "edMatrixOffsetY"
        Me.edMatrixOffsetY.ShowValueOnDisable = True
        Me.edMatrixOffsetY.Size = New System.Drawing.Size(58, 15)
        Me.edMatrixOffsetY.TabIndex = 7
        Me.edMatrixOffsetY.UnderlineValue = True
        Me.edMatrixOffsetY.UnitText = ""
        Me.edMatrixOffsetY.UseMeasurement = True
        Me.edMatrixOffsetY.UserDrawText = False
        Me.edMatrixOffsetY.UserText = ""
        Me.edMatrixOffsetY.Value = 0.0R
        Me.edMatrixOffsetY.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edMatrixOffsetY.ValueBackgroundColor = System.Drawing.SystemColors.Window
        Me.edMatrixOffsetY.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edMatrixOffsetY.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edMatrixOffsetY.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(12, 28)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(59, 13)
        Me.Label23.TabIndex = 6
        Me.Label23.Text = "Offset X:"
        '
        'edMatrixOffsetX
        '
        Me.edMatrixOffsetX.AllowChangeValueMouseUpDown = True
        Me.edMatrixOffsetX.AllowInputAfterDoubleClick = True
        Me.edMatrixOffsetX.Caption = ""
        Me.edMatrixOffsetX.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edMatrixOffsetX.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edMatrixOffsetX.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.edMatrixOffsetX.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edMatrixOffsetX.DecimalPlaces = 0
        Me.edMatrixOffsetX.Default_Unit_Imperial = """"
        Me.edMatrixOffsetX.Default_Unit_Metric = "cm"
        Me.edMatrixOffsetX.HideCaption = True
        Me.edMatrixOffsetX.Increment = 1.0!
        Me.edMatrixOffsetX.IncrementLarge = 10.0!
        Me.edMatrixOffsetX.Indeterminate = False
        Me.edMatrixOffsetX.InternalSize = Globals.InternalSize.Med
        Me.edMatrixOffsetX.Location = New System.Drawing.Point(77, 28)
        Me.edMatrixOffsetX.MaxValue = 50000.0!
        Me.edMatrixOffsetX.MinValue = -50000.0!
        Me.edMatrixOffsetX.Name = "edMatrixOffsetX"
        Me.edMatrixOffsetX.ShowValueOnDisable = True
        Me.edMatrixOffsetX.Size = New System.Drawing.Size(58, 15)
        Me.edMatrixOffsetX.TabIndex = 5
        Me.edMatrixOffsetX.UnderlineValue = True
        Me.edMatrixOffsetX.UnitText = ""
        Me.edMatrixOffsetX.UseMeasurement = True
        Me.edMatrixOffsetX.UserDrawText = False
        Me.edMatrixOffsetX.UserText = ""
        Me.edMatrixOffsetX.Value = 0.0R
        Me.edMatrixOffsetX.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edMatrixOffsetX.ValueBackgroundColor = System.Drawing.SystemColors.Window
        Me.edMatrixOffsetX.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edMatrixOffsetX.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edMatrixOffsetX.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'CollapsePanel8
        '
        Me.CollapsePanel8.Collapsed = False
        Me.CollapsePanel8.Controls.Add(Me.cbMatrixZOrder)
        Me.CollapsePanel8.Controls.Add(Me.Label22)
        Me.CollapsePanel8.Controls.Add(Me.cbMatrixOrientation)
        Me.CollapsePanel8.Controls.Add(Me.Label21)
        Me.CollapsePanel8.Controls.Add(Me.cbMatrixStartCorner)
        Me.CollapsePanel8.Controls.Add(Me.Label20)
        Me.CollapsePanel8.Dock = System.Windows.Forms.DockStyle.Top
        Me.CollapsePanel8.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CollapsePanel8.HeaderColorDown = System.Drawing.SystemColors.ControlDark
        Me.CollapsePanel8.HeaderColorUp = System.Drawing.SystemColors.ControlDark
        Me.CollapsePanel8.HeaderFontColor = System.Drawing.SystemColors.ControlText
        Me.CollapsePanel8.HeaderHeight = 15.0!
        Me.CollapsePanel8.HeaderText = "Matrix Size"
        Me.CollapsePanel8.Location = New System.Drawing.Point(3, 93)
        Me.CollapsePanel8.Name = "CollapsePanel8"
        Me.CollapsePanel8.Size = New System.Drawing.Size(300, 108)
        Me.CollapsePanel8.TabIndex = 2
        '
        'cbMatrixZOrder
        '
        Me.cbMatrixZOrder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbMatrixZOrder.FormattingEnabled = True
        Me.cbMatrixZOrder.Items.AddRange(New Object() {"Front to Back", "Top to Bottom"})
        Me.cbMatrixZOrder.Location = New System.Drawing.Point(110, 81)
        Me.cbMatrixZOrder.Name = "cbMatrixZOrder"
        Me.cbMatrixZOrder.Size = New System.Drawing.Size(105, 21)
        Me.cbMatrixZOrder.TabIndex = 12
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(5, 81)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(50, 13)
        Me.Label22.TabIndex = 11
        Me.Label22.Text = "Z-Order:"
        '
        'cbMatrixOrientation
        '
        Me.cbMatrixOrientation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbMatrixOrientation.FormattingEnabled = True
        Me.cbMatrixOrientation.Items.AddRange(New Object() {"Horizontal", "Vertical"})
        Me.cbMatrixOrientation.Location = New System.Drawing.Point(110, 51)
        Me.cbMatrixOrientation.Name = "cbMatrixOrientation"
        Me.cbMatrixOrientation.Size = New System.Drawing.Size(105, 21)
        Me.cbMatrixOrientation.TabIndex = 10
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(5, 54)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(99, 18)
        Me.Label21.TabIndex = 9
        Me.Label21.Text = "Main Orientation:  "
        '
        'cbMatrixStartCorner
        '
        Me.cbMatrixStartCorner.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbMatrixStartCorner.FormattingEnabled = True
        Me.cbMatrixStartCorner.Items.AddRange(New Object() {"Top Left", "Top Right", "Bottom Left", "Buttom Right"})
        Me.cbMatrixStartCorner.Location = New System.Drawing.Point(110, 21)
        Me.cbMatrixStartCorner.Name = "cbMatrixStartCorner"
        Me.cbMatrixStartCorner.Size = New System.Drawing.Size(105, 21)
        Me.cbMatrixStartCorner.TabIndex = 8
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(5, 24)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(75, 13)
        Me.Label20.TabIndex = 7
        Me.Label20.Text = "Start Corner: "
        '
        'CollapsePanel7
        '
        Me.CollapsePanel7.Collapsed = False
        Me.CollapsePanel7.Controls.Add(Me.Label12)
        Me.CollapsePanel7.Controls.Add(Me.edMatrixCountZ)
        Me.CollapsePanel7.Controls.Add(Me.Label13)
        Me.CollapsePanel7.Controls.Add(Me.edMatrixCountY)
        Me.CollapsePanel7.Controls.Add(Me.Label14)
        Me.CollapsePanel7.Controls.Add(Me.edMatrixCountX)
        Me.CollapsePanel7.Controls.Add(Me.Label11)
        Me.CollapsePanel7.Controls.Add(Me.edMatrixSizeZ)
        Me.CollapsePanel7.Controls.Add(Me.Label10)
        Me.CollapsePanel7.Controls.Add(Me.edMatrixSizeY)
        Me.CollapsePanel7.Controls.Add(Me.Label9)
        Me.CollapsePanel7.Controls.Add(Me.edMatrixSizeX)
        Me.CollapsePanel7.Dock = System.Windows.Forms.DockStyle.Top
        Me.CollapsePanel7.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CollapsePanel7.HeaderColorDown = System.Drawing.SystemColors.ControlDark
        Me.CollapsePanel7.HeaderColorUp = System.Drawing.SystemColors.ControlDark
        Me.CollapsePanel7.HeaderFontColor = System.Drawing.SystemColors.ControlText
        Me.CollapsePanel7.HeaderHeight = 15.0!
        Me.CollapsePanel7.HeaderText = "Matrix Size"
        Me.CollapsePanel7.Location = New System.Drawing.Point(3, 3)
        Me.CollapsePanel7.Name = "CollapsePanel7"
        Me.CollapsePanel7.Size = New System.Drawing.Size(300, 90)
        Me.CollapsePanel7.TabIndex = 1
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(156, 70)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(59, 13)
        Me.Label12.TabIndex = 16
        Me.Label12.Text = "Count:"
        '
        'edMatrixCountZ
        '
        Me.edMatrixCountZ.AllowChangeValueMouseUpDown = True
        Me.edMatrixCountZ.AllowInputAfterDoubleClick = True
        Me.edMatrixCountZ.Caption = ""
        Me.edMatrixCountZ.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edMatrixCountZ.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edMatrixCountZ.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.edMatrixCountZ.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edMatrixCountZ.DecimalPlaces = 0
        Me.edMatrixCountZ.Default_Unit_Imperial = """"
        Me.edMatrixCountZ.Default_Unit_Metric = "cm"
        Me.edMatrixCountZ.HideCaption = True
        Me.edMatrixCountZ.Increment = 1.0!
        Me.edMatrixCountZ.IncrementLarge = 10.0!
        Me.edMatrixCountZ.Indeterminate = False
        Me.edMatrixCountZ.InternalSize = Globals.InternalSize.Med
        Me.edMatrixCountZ.Location = New System.Drawing.Point(221, 70)
        Me.edMatrixCountZ.MaxValue = 50000.0!
        Me.edMatrixCountZ.MinValue = 0.0!
        Me.edMatrixCountZ.Name = "edMatrixCountZ"
        Me.edMatrixCountZ.ShowValueOnDisable = True
        Me.edMatrixCountZ.Size = New System.Drawing.Size(52, 15)
        Me.edMatrixCountZ.TabIndex = 15
        Me.edMatrixCountZ.UnderlineValue = True
        Me.edMatrixCountZ.UnitText = "x"
        Me.edMatrixCountZ.UseMeasurement = False
        Me.edMatrixCountZ.UserDrawText = False
        Me.edMatrixCountZ.UserText = ""
        Me.edMatrixCountZ.Value = 1.0R
        Me.edMatrixCountZ.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edMatrixCountZ.ValueBackgroundColor = System.Drawing.SystemColors.Window
        Me.edMatrixCountZ.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edMatrixCountZ.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edMatrixCountZ.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(156, 49)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(59, 13)
        Me.Label13.TabIndex = 14
        Me.Label13.Text = "Count:"
        '
        'edMatrixCountY
        '
        Me.edMatrixCountY.AllowChangeValueMouseUpDown = True
        Me.edMatrixCountY.AllowInputAfterDoubleClick = True
        Me.edMatrixCountY.Caption = ""
        Me.edMatrixCountY.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edMatrixCountY.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edMatrixCountY.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.edMatrixCountY.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edMatrixCountY.DecimalPlaces = 0
        Me.edMatrixCountY.Default_Unit_Imperial = """"
        Me.edMatrixCountY.Default_Unit_Metric = "cm"
        Me.edMatrixCountY.HideCaption = True
        Me.edMatrixCountY.Increment = 1.0!
        Me.edMatrixCountY.IncrementLarge = 10.0!
        Me.edMatrixCountY.Indeterminate = False
        Me.edMatrixCountY.InternalSize = Globals.InternalSize.Med
        Me.edMatrixCountY.Location = New System.Drawing.Point(221, 49)
        Me.edMatrixCountY.MaxValue = 50000.0!
        Me.edMatrixCountY.MinValue = 0.0!
        Me.edMatrixCountY.Name = "edMatrixCountY"
        Me.edMatrixCountY.ShowValueOnDisable = True
        Me.edMatrixCountY.Size = New System.Drawing.Size(52, 15)
        Me.edMatrixCountY.TabIndex = 13
        Me.edMatrixCountY.UnderlineValue = True
        Me.edMatrixCountY.UnitText = "x"
        Me.edMatrixCountY.UseMeasurement = False
        Me.edMatrixCountY.UserDrawText = False
        Me.edMatrixCountY.UserText = ""
        Me.edMatrixCountY.Value = 0.0R
        Me.edMatrixCountY.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edMatrixCountY.ValueBackgroundColor = System.Drawing.SystemColors.Window
        Me.edMatrixCountY.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edMatrixCountY.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edMatrixCountY.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(156, 28)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(59, 13)
        Me.Label14.TabIndex = 12
        Me.Label14.Text = "Count:"
        '
        'edMatrixCountX
        '
        Me.edMatrixCountX.AllowChangeValueMouseUpDown = True
        Me.edMatrixCountX.AllowInputAfterDoubleClick = True
        Me.edMatrixCountX.Caption = ""
        Me.edMatrixCountX.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edMatrixCountX.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edMatrixCountX.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.edMatrixCountX.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edMatrixCountX.DecimalPlaces = 0
        Me.edMatrixCountX.Default_Unit_Imperial = """"
        Me.edMatrixCountX.Default_Unit_Metric = "cm"
        Me.edMatrixCountX.HideCaption = True
        Me.edMatrixCountX.Increment = 1.0!
        Me.edMatrixCountX.IncrementLarge = 10.0!
        Me.edMatrixCountX.Indeterminate = False
        Me.edMatrixCountX.InternalSize = Globals.InternalSize.Med
        Me.edMatrixCountX.Location = New System.Drawing.Point(221, 28)
        Me.edMatrixCountX.MaxValue = 50000.0!
        Me.edMatrixCountX.MinValue = 0.0!
        Me.edMatrixCountX.Name = "edMatrixCountX"
        Me.edMatrixCountX.ShowValueOnDisable = True
        Me.edMatrixCountX.Size = New System.Drawing.Size(52, 15)
        Me.edMatrixCountX.TabIndex = 11
        Me.edMatrixCountX.UnderlineValue = True
        Me.edMatrixCountX.UnitText = "x"
        Me.edMatrixCountX.UseMeasurement = False
        Me.edMatrixCountX.UserDrawText = False
        Me.edMatrixCountX.UserText = ""
        Me.edMatrixCountX.Value = 1.0R
        Me.edMatrixCountX.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edMatrixCountX.ValueBackgroundColor = System.Drawing.SystemColors.Window
        Me.edMatrixCountX.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edMatrixCountX.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edMatrixCountX.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(12, 70)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(59, 13)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "Size Z:"
        '
        'edMatrixSizeZ
        '
        Me.edMatrixSizeZ.AllowChangeValueMouseUpDown = True
        Me.edMatrixSizeZ.AllowInputAfterDoubleClick = True
        Me.edMatrixSizeZ.Caption = ""
        Me.edMatrixSizeZ.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edMatrixSizeZ.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edMatrixSizeZ.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.edMatrixSizeZ.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edMatrixSizeZ.DecimalPlaces = 0
        Me.edMatrixSizeZ.Default_Unit_Imperial = """"
        Me.edMatrixSizeZ.Default_Unit_Metric = "cm"
        Me.edMatrixSizeZ.HideCaption = True
        Me.edMatrixSizeZ.Increment = 1.0!
        Me.edMatrixSizeZ.IncrementLarge = 10.0!
        Me.edMatrixSizeZ.Indeterminate = False
        Me.edMatrixSizeZ.InternalSize = Globals.InternalSize.Med
        Me.edMatrixSizeZ.Location = New System.Drawing.Point(77, 70)
        Me.edMatrixSizeZ.MaxValue = 50000.0!
        Me.edMatrixSizeZ.MinValue = -50000.0!
        Me.edMatrixSizeZ.Name = "edMatrixSizeZ"
        Me.edMatrixSizeZ.ShowValueOnDisable = True
        Me.edMatrixSizeZ.Size = New System.Drawing.Size(58, 15)
        Me.edMatrixSizeZ.TabIndex = 9
        Me.edMatrixSizeZ.UnderlineValue = True
        Me.edMatrixSizeZ.UnitText = ""
        Me.edMatrixSizeZ.UseMeasurement = True
        Me.edMatrixSizeZ.UserDrawText = False
        Me.edMatrixSizeZ.UserText = ""
        Me.edMatrixSizeZ.Value = 500.0R
        Me.edMatrixSizeZ.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edMatrixSizeZ.ValueBackgroundColor = System.Drawing.SystemColors.Window
        Me.edMatrixSizeZ.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edMatrixSizeZ.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edMatrixSizeZ.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(12, 49)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(59, 13)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "Size Y:"
        '
        'edMatrixSizeY
        '
        Me.edMatrixSizeY.AllowChangeValueMouseUpDown = True
        Me.edMatrixSizeY.AllowInputAfterDoubleClick = True
        Me.edMatrixSizeY.Caption = ""
        Me.edMatrixSizeY.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edMatrixSizeY.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edMatrixSizeY.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.edMatrixSizeY.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edMatrixSizeY.DecimalPlaces = 0
        Me.edMatrixSizeY.Default_Unit_Imperial = """"
        Me.edMatrixSizeY.Default_Unit_Metric = "cm"
        Me.edMatrixSizeY.HideCaption = True
        Me.edMatrixSizeY.Increment = 1.0!
        Me.edMatrixSizeY.IncrementLarge = 10.0!
        Me.edMatrixSizeY.Indeterminate = False
        Me.edMatrixSizeY.InternalSize = Globals.InternalSize.Med
        Me.edMatrixSizeY.Location = New System.Drawing.Point(77, 49)
        Me.edMatrixSizeY.MaxValue = 50000.0!
        Me.edMatrixSizeY.MinValue = -50000.0!
        Me.edMatrixSizeY.Name = "edMatrixSizeY"
        Me.edMatrixSizeY.ShowValueOnDisable = True
        Me.edMatrixSizeY.Size = New System.Drawing.Size(58, 15)
        Me.edMatrixSizeY.TabIndex = 7
        Me.edMatrixSizeY.UnderlineValue = True
        Me.edMatrixSizeY.UnitText = ""
        Me.edMatrixSizeY.UseMeasurement = True
        Me.edMatrixSizeY.UserDrawText = False
        Me.edMatrixSizeY.UserText = ""
        Me.edMatrixSizeY.Value = 500.0R
        Me.edMatrixSizeY.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edMatrixSizeY.ValueBackgroundColor = System.Drawing.SystemColors.Window
        Me.edMatrixSizeY.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edMatrixSizeY.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edMatrixSizeY.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(12, 28)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(59, 13)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "Size X:"
        '
        'edMatrixSizeX
        '
        Me.edMatrixSizeX.AllowChangeValueMouseUpDown = True
        Me.edMatrixSizeX.AllowInputAfterDoubleClick = True
        Me.edMatrixSizeX.Caption = ""
        Me.edMatrixSizeX.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edMatrixSizeX.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edMatrixSizeX.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.edMatrixSizeX.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edMatrixSizeX.DecimalPlaces = 0
        Me.edMatrixSizeX.Default_Unit_Imperial = """"
        Me.edMatrixSizeX.Default_Unit_Metric = "cm"
        Me.edMatrixSizeX.HideCaption = True
        Me.edMatrixSizeX.Increment = 1.0!
        Me.edMatrixSizeX.IncrementLarge = 10.0!
        Me.edMatrixSizeX.Indeterminate = False
        Me.edMatrixSizeX.InternalSize = Globals.InternalSize.Med
        Me.edMatrixSizeX.Location = New System.Drawing.Point(77, 28)
        Me.edMatrixSizeX.MaxValue = 50000.0!
        Me.edMatrixSizeX.MinValue = -50000.0!
        Me.edMatrixSizeX.Name = "edMatrixSizeX"
        Me.edMatrixSizeX.ShowValueOnDisable = True
        Me.edMatrixSizeX.Size = New System.Drawing.Size(58, 15)
        Me.edMatrixSizeX.TabIndex = 5
        Me.edMatrixSizeX.UnderlineValue = True
        Me.edMatrixSizeX.UnitText = ""
        Me.edMatrixSizeX.UseMeasurement = True
        Me.edMatrixSizeX.UserDrawText = False
        Me.edMatrixSizeX.UserText = ""
        Me.edMatrixSizeX.Value = 500.0R
        Me.edMatrixSizeX.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edMatrixSizeX.ValueBackgroundColor = System.Drawing.SystemColors.Window
        Me.edMatrixSizeX.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edMatrixSizeX.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edMatrixSizeX.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Panel4)
        Me.TabPage4.Controls.Add(Me.CollapsePanel6)
        Me.TabPage4.Controls.Add(Me.CollapsePanel5)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(306, 390)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Spline"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.cbRealtimeSpline)
        Me.Panel4.Controls.Add(Me.btnArrangeSpline)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(3, 161)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(300, 44)
        Me.Panel4.TabIndex = 6
        '
        'cbRealtimeSpline
        '
        Me.cbRealtimeSpline.AutoSize = True
        Me.cbRealtimeSpline.Location = New System.Drawing.Point(126, 16)
        Me.cbRealtimeSpline.Name = "cbRealtimeSpline"
        Me.cbRealtimeSpline.Size = New System.Drawing.Size(105, 17)
        Me.cbRealtimeSpline.TabIndex = 5
        Me.cbRealtimeSpline.Text = "Realtime Update"
        Me.cbRealtimeSpline.UseVisualStyleBackColor = True
        '
        'btnArrangeSpline
        '
        Me.btnArrangeSpline.Location = New System.Drawing.Point(14, 9)
        Me.btnArrangeSpline.Name = "btnArrangeSpline"
        Me.btnArrangeSpline.Size = New System.Drawing.Size(91, 29)
        Me.btnArrangeSpline.TabIndex = 4
        Me.btnArrangeSpline.Text = "Arrange"
        Me.btnArrangeSpline.UseVisualStyleBackColor = True
        '
        'CollapsePanel6
        '
        Me.CollapsePanel6.Collapsed = False
        Me.CollapsePanel6.Controls.Add(Me.edSplineShift)
        Me.CollapsePanel6.Controls.Add(Me.cbSplineAnglesActive)
        Me.CollapsePanel6.Controls.Add(Me.edSplineRotOffZ)
        Me.CollapsePanel6.Controls.Add(Me.cbSplineAlign)
        Me.CollapsePanel6.Controls.Add(Me.edSplineRotOffY)
        Me.CollapsePanel6.Controls.Add(Me.edSplineRotOffX)
        Me.CollapsePanel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.CollapsePanel6.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CollapsePanel6.HeaderColorDown = System.Drawing.SystemColors.ControlDark
        Me.CollapsePanel6.HeaderColorUp = System.Drawing.SystemColors.ControlDark
        Me.CollapsePanel6.HeaderFontColor = System.Drawing.SystemColors.ControlText
        Me.CollapsePanel6.HeaderHeight = 15.0!
        Me.CollapsePanel6.HeaderText = "Rotation"
        Me.CollapsePanel6.Location = New System.Drawing.Point(3, 93)
        Me.CollapsePanel6.Name = "CollapsePanel6"
        Me.CollapsePanel6.Size = New System.Drawing.Size(300, 68)
        Me.CollapsePanel6.TabIndex = 3
        '
        'edSplineShift
        '
        Me.edSplineShift.AllowChangeValueMouseUpDown = True
        Me.edSplineShift.AllowInputAfterDoubleClick = True
        Me.edSplineShift.Caption = "Shift"
        Me.edSplineShift.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edSplineShift.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edSplineShift.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.edSplineShift.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edSplineShift.DecimalPlaces = 0
        Me.edSplineShift.Default_Unit_Imperial = """"
        Me.edSplineShift.Default_Unit_Metric = "cm"
        Me.edSplineShift.HideCaption = False
        Me.edSplineShift.Increment = 1.0!
        Me.edSplineShift.IncrementLarge = 10.0!
        Me.edSplineShift.Indeterminate = False
        Me.edSplineShift.InternalSize = Globals.InternalSize.Med
        Me.edSplineShift.Location = New System.Drawing.Point(228, 29)
        Me.edSplineShift.MaxValue = 50000.0!
        Me.edSplineShift.MinValue = -50000.0!
        Me.edSplineShift.Name = "edSplineShift"
        Me.edSplineShift.ShowValueOnDisable = True
        Me.edSplineShift.Size = New System.Drawing.Size(40, 32)
        Me.edSplineShift.TabIndex = 7
        Me.edSplineShift.UnderlineValue = True
        Me.edSplineShift.UnitText = ""
        Me.edSplineShift.UseMeasurement = True
        Me.edSplineShift.UserDrawText = False
        Me.edSplineShift.UserText = ""
        Me.edSplineShift.Value = 0.0R
        Me.edSplineShift.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edSplineShift.ValueBackgroundColor = System.Drawing.SystemColors.Window
        Me.edSplineShift.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edSplineShift.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edSplineShift.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'cbSplineAnglesActive
        '
        Me.cbSplineAnglesActive.AutoSize = True
        Me.cbSplineAnglesActive.Checked = True
        Me.cbSplineAnglesActive.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbSplineAnglesActive.Location = New System.Drawing.Point(10, 20)
        Me.cbSplineAnglesActive.Name = "cbSplineAnglesActive"
        Me.cbSplineAnglesActive.Size = New System.Drawing.Size(56, 17)
        Me.cbSplineAnglesActive.TabIndex = 5
        Me.cbSplineAnglesActive.Text = "Active"
        Me.cbSplineAnglesActive.UseVisualStyleBackColor = True
        '
        'edSplineRotOffZ
        '
        Me.edSplineRotOffZ.AllowChangeValueMouseUpDown = True
        Me.edSplineRotOffZ.AllowInputAfterDoubleClick = True
        Me.edSplineRotOffZ.Caption = "Z-Axis"
        Me.edSplineRotOffZ.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edSplineRotOffZ.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edSplineRotOffZ.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.edSplineRotOffZ.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edSplineRotOffZ.DecimalPlaces = 0
        Me.edSplineRotOffZ.Default_Unit_Imperial = """"
        Me.edSplineRotOffZ.Default_Unit_Metric = "cm"
        Me.edSplineRotOffZ.HideCaption = False
        Me.edSplineRotOffZ.Increment = 1.0!
        Me.edSplineRotOffZ.IncrementLarge = 10.0!
        Me.edSplineRotOffZ.Indeterminate = False
        Me.edSplineRotOffZ.InternalSize = Globals.InternalSize.Med
        Me.edSplineRotOffZ.Location = New System.Drawing.Point(180, 29)
        Me.edSplineRotOffZ.MaxValue = 360.0!
        Me.edSplineRotOffZ.MinValue = -360.0!
        Me.edSplineRotOffZ.Name = "edSplineRotOffZ"
        Me.edSplineRotOffZ.ShowValueOnDisable = True
        Me.edSplineRotOffZ.Size = New System.Drawing.Size(40, 32)
        Me.edSplineRotOffZ.TabIndex = 2
        Me.edSplineRotOffZ.UnderlineValue = True
        Me.edSplineRotOffZ.UnitText = " °"
        Me.edSplineRotOffZ.UseMeasurement = False
        Me.edSplineRotOffZ.UserDrawText = False
        Me.edSplineRotOffZ.UserText = ""
        Me.edSplineRotOffZ.Value = 0.0R
        Me.edSplineRotOffZ.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edSplineRotOffZ.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.edSplineRotOffZ.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edSplineRotOffZ.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edSplineRotOffZ.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'cbSplineAlign
        '
        Me.cbSplineAlign.FormattingEnabled = True
        Me.cbSplineAlign.Location = New System.Drawing.Point(11, 40)
        Me.cbSplineAlign.Name = "cbSplineAlign"
        Me.cbSplineAlign.Size = New System.Drawing.Size(55, 21)
        Me.cbSplineAlign.TabIndex = 6
        '
        'edSplineRotOffY
        '
        Me.edSplineRotOffY.AllowChangeValueMouseUpDown = True
        Me.edSplineRotOffY.AllowInputAfterDoubleClick = True
        Me.edSplineRotOffY.Caption = "Y-Axis"
        Me.edSplineRotOffY.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edSplineRotOffY.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edSplineRotOffY.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.edSplineRotOffY.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edSplineRotOffY.DecimalPlaces = 0
        Me.edSplineRotOffY.Default_Unit_Imperial = """"
        Me.edSplineRotOffY.Default_Unit_Metric = "cm"
        Me.edSplineRotOffY.HideCaption = False
        Me.edSplineRotOffY.Increment = 1.0!
        Me.edSplineRotOffY.IncrementLarge = 10.0!
        Me.edSplineRotOffY.Indeterminate = False
        Me.edSplineRotOffY.InternalSize = Globals.InternalSize.Med
        Me.edSplineRotOffY.Location = New System.Drawing.Point(127, 29)
        Me.edSplineRotOffY.MaxValue = 360.0!
        Me.edSplineRotOffY.MinValue = -360.0!
        Me.edSplineRotOffY.Name = "edSplineRotOffY"
        Me.edSplineRotOffY.ShowValueOnDisable = True
        Me.edSplineRotOffY.Size = New System.Drawing.Size(40, 32)
        Me.edSplineRotOffY.TabIndex = 3
        Me.edSplineRotOffY.UnderlineValue = True
        Me.edSplineRotOffY.UnitText = " °"
        Me.edSplineRotOffY.UseMeasurement = False
        Me.edSplineRotOffY.UserDrawText = False
        Me.edSplineRotOffY.UserText = ""
        Me.edSplineRotOffY.Value = 0.0R
        Me.edSplineRotOffY.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edSplineRotOffY.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.edSplineRotOffY.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edSplineRotOffY.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edSplineRotOffY.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'edSplineRotOffX
        '
        Me.edSplineRotOffX.AllowChangeValueMouseUpDown = True
        Me.edSplineRotOffX.AllowInputAfterDoubleClick = True
        Me.edSplineRotOffX.Caption = "X-Axis"
        Me.edSplineRotOffX.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edSplineRotOffX.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edSplineRotOffX.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.edSplineRotOffX.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edSplineRotOffX.DecimalPlaces = 0
        Me.edSplineRotOffX.Default_Unit_Imperial = """"
        Me.edSplineRotOffX.Default_Unit_Metric = "cm"
        Me.edSplineRotOffX.HideCaption = False
        Me.edSplineRotOffX.Increment = 1.0!
        Me.edSplineRotOffX.IncrementLarge = 10.0!
        Me.edSplineRotOffX.Indeterminate = False
        Me.edSplineRotOffX.InternalSize = Globals.InternalSize.Med
        Me.edSplineRotOffX.Location = New System.Drawing.Point(81, 29)
        Me.edSplineRotOffX.MaxValue = 360.0!
        Me.edSplineRotOffX.MinValue = -360.0!
        Me.edSplineRotOffX.Name = "edSplineRotOffX"
        Me.edSplineRotOffX.ShowValueOnDisable = True
        Me.edSplineRotOffX.Size = New System.Drawing.Size(40, 32)
        Me.edSplineRotOffX.TabIndex = 4
        Me.edSplineRotOffX.UnderlineValue = True
        Me.edSplineRotOffX.UnitText = " °"
        Me.edSplineRotOffX.UseMeasurement = False
        Me.edSplineRotOffX.UserDrawText = False
        Me.edSplineRotOffX.UserText = ""
        Me.edSplineRotOffX.Value = 0.0R
        Me.edSplineRotOffX.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edSplineRotOffX.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.edSplineRotOffX.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edSplineRotOffX.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edSplineRotOffX.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'CollapsePanel5
        '
        Me.CollapsePanel5.Collapsed = False
        Me.CollapsePanel5.Controls.Add(Me.Button1)
        Me.CollapsePanel5.Controls.Add(Me.Label8)
        Me.CollapsePanel5.Controls.Add(Me.Label6)
        Me.CollapsePanel5.Controls.Add(Me.Label7)
        Me.CollapsePanel5.Controls.Add(Me.edSpline)
        Me.CollapsePanel5.Controls.Add(Me.edSplineEndPos)
        Me.CollapsePanel5.Controls.Add(Me.edSplineStartPos)
        Me.CollapsePanel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.CollapsePanel5.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CollapsePanel5.HeaderColorDown = System.Drawing.SystemColors.ControlDark
        Me.CollapsePanel5.HeaderColorUp = System.Drawing.SystemColors.ControlDark
        Me.CollapsePanel5.HeaderFontColor = System.Drawing.SystemColors.ControlText
        Me.CollapsePanel5.HeaderHeight = 15.0!
        Me.CollapsePanel5.HeaderText = "Spline Object"
        Me.CollapsePanel5.Location = New System.Drawing.Point(3, 3)
        Me.CollapsePanel5.Name = "CollapsePanel5"
        Me.CollapsePanel5.Size = New System.Drawing.Size(300, 90)
        Me.CollapsePanel5.TabIndex = 1
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(239, 21)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(44, 23)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "Edit..."
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(7, 67)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(59, 13)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "End Pos:"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(7, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Spline:"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(7, 46)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Start Pos:"
        '
        'edSpline
        '
        Me.edSpline.AllowDrop = True
        Me.edSpline.Location = New System.Drawing.Point(72, 21)
        Me.edSpline.Name = "edSpline"
        Me.edSpline.ReadOnly = True
        Me.edSpline.Size = New System.Drawing.Size(161, 22)
        Me.edSpline.TabIndex = 1
        '
        'edSplineEndPos
        '
        Me.edSplineEndPos.AllowChangeValueMouseUpDown = True
        Me.edSplineEndPos.AllowInputAfterDoubleClick = True
        Me.edSplineEndPos.Caption = ""
        Me.edSplineEndPos.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edSplineEndPos.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edSplineEndPos.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.edSplineEndPos.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edSplineEndPos.DecimalPlaces = 0
        Me.edSplineEndPos.Default_Unit_Imperial = """"
        Me.edSplineEndPos.Default_Unit_Metric = "cm"
        Me.edSplineEndPos.HideCaption = True
        Me.edSplineEndPos.Increment = 1.0!
        Me.edSplineEndPos.IncrementLarge = 10.0!
        Me.edSplineEndPos.Indeterminate = False
        Me.edSplineEndPos.InternalSize = Globals.InternalSize.Med
        Me.edSplineEndPos.Location = New System.Drawing.Point(72, 67)
        Me.edSplineEndPos.MaxValue = 100.0!
        Me.edSplineEndPos.MinValue = 0.0!
        Me.edSplineEndPos.Name = "edSplineEndPos"
        Me.edSplineEndPos.ShowValueOnDisable = True
        Me.edSplineEndPos.Size = New System.Drawing.Size(40, 15)
        Me.edSplineEndPos.TabIndex = 5
        Me.edSplineEndPos.UnderlineValue = True
        Me.edSplineEndPos.UnitText = "%"
        Me.edSplineEndPos.UseMeasurement = False
        Me.edSplineEndPos.UserDrawText = False
        Me.edSplineEndPos.UserText = ""
        Me.edSplineEndPos.Value = 100.0R
        Me.edSplineEndPos.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edSplineEndPos.ValueBackgroundColor = System.Drawing.SystemColors.Window
        Me.edSplineEndPos.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edSplineEndPos.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edSplineEndPos.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'edSplineStartPos
        '
        Me.edSplineStartPos.AllowChangeValueMouseUpDown = True
        Me.edSplineStartPos.AllowInputAfterDoubleClick = True
        Me.edSplineStartPos.Caption = ""
        Me.edSplineStartPos.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edSplineStartPos.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edSplineStartPos.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.edSplineStartPos.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edSplineStartPos.DecimalPlaces = 0
        Me.edSplineStartPos.Default_Unit_Imperial = """"
        Me.edSplineStartPos.Default_Unit_Metric = "cm"
        Me.edSplineStartPos.HideCaption = True
        Me.edSplineStartPos.Increment = 1.0!
        Me.edSplineStartPos.IncrementLarge = 10.0!
        Me.edSplineStartPos.Indeterminate = False
        Me.edSplineStartPos.InternalSize = Globals.InternalSize.Med
        Me.edSplineStartPos.Location = New System.Drawing.Point(72, 46)
        Me.edSplineStartPos.MaxValue = 100.0!
        Me.edSplineStartPos.MinValue = 0.0!
        Me.edSplineStartPos.Name = "edSplineStartPos"
        Me.edSplineStartPos.ShowValueOnDisable = True
        Me.edSplineStartPos.Size = New System.Drawing.Size(40, 15)
        Me.edSplineStartPos.TabIndex = 5
        Me.edSplineStartPos.UnderlineValue = True
        Me.edSplineStartPos.UnitText = "%"
        Me.edSplineStartPos.UseMeasurement = False
        Me.edSplineStartPos.UserDrawText = False
        Me.edSplineStartPos.UserText = ""
        Me.edSplineStartPos.Value = 0.0R
        Me.edSplineStartPos.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edSplineStartPos.ValueBackgroundColor = System.Drawing.SystemColors.Window
        Me.edSplineStartPos.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edSplineStartPos.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edSplineStartPos.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'SnButtonGroup1
        '
        Me.SnButtonGroup1.AllowDrawControlBoxes = False
        Me.SnButtonGroup1.ButtonAutoSize = True
        Me.SnButtonGroup1.ButtonWidth = 96
        Me.SnButtonGroup1.Dock = System.Windows.Forms.DockStyle.Top
        Me.SnButtonGroup1.DrawText = True
        Me.SnButtonGroup1.IconSize = 16
        Me.SnButtonGroup1.Location = New System.Drawing.Point(0, 0)
        Me.SnButtonGroup1.MultiSelect = False
        Me.SnButtonGroup1.Name = "SnButtonGroup1"
        Me.SnButtonGroup1.SelectedIndex = 2
        Me.SnButtonGroup1.Size = New System.Drawing.Size(314, 35)
        Me.SnButtonGroup1.TabIndex = 0
        '
        'ArrangeTool
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.SnButtonGroup1)
        Me.Name = "ArrangeTool"
        Me.Size = New System.Drawing.Size(314, 451)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.CollapsePanel2.ResumeLayout(False)
        Me.CollapsePanel2.PerformLayout()
        Me.CollapsePanel1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.CollapsePanel4.ResumeLayout(False)
        Me.CollapsePanel4.PerformLayout()
        Me.CollapsePanel3.ResumeLayout(False)
        Me.CollapsePanel3.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.CollapsePanel9.ResumeLayout(False)
        Me.CollapsePanel8.ResumeLayout(False)
        Me.CollapsePanel8.PerformLayout()
        Me.CollapsePanel7.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.CollapsePanel6.ResumeLayout(False)
        Me.CollapsePanel6.PerformLayout()
        Me.CollapsePanel5.ResumeLayout(False)
        Me.CollapsePanel5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
