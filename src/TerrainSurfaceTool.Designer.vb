<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TerrainSurfaceTool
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
        Me.edPosX_Line = New DControls.InputLabel()
        Me.InputLabel1 = New DControls.InputLabel()
        Me.InputLabel2 = New DControls.InputLabel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnToolType = New DControls.SNButtonGroup()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.cbLimits = New System.Windows.Forms.CheckBox()
        Me.CollapsePanel1 = New DControls.CollapsePanel()
        Me.edMaxHeight = New DControls.InputLabel()
        Me.edMinHeight = New DControls.InputLabel()
        Me.CollapsePanel2 = New DControls.CollapsePanel()
        Me.CollapsePanel3 = New DControls.CollapsePanel()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.CollapsePanel1.SuspendLayout()
        Me.CollapsePanel2.SuspendLayout()
        Me.CollapsePanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'edPosX_Line
        '
        Me.edPosX_Line.AllowChangeValueMouseUpDown = True
        Me.edPosX_Line.AllowInputAfterDoubleClick = True
        Me.edPosX_Line.Caption = "Tool Radius"
        Me.edPosX_Line.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edPosX_Line.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edPosX_Line.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.edPosX_Line.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edPosX_Line.DecimalPlaces = 0
        Me.edPosX_Line.Default_Unit_Imperial = """"
        Me.edPosX_Line.Default_Unit_Metric = "cm"
        Me.edPosX_Line.Dock = System.Windows.Forms.DockStyle.Fill
        Me.edPosX_Line.HideCaption = False
        Me.edPosX_Line.Increment = 1.0!
        Me.edPosX_Line.IncrementLarge = 10.0!
        Me.edPosX_Line.Indeterminate = False
        Me.edPosX_Line.InternalSize = Globals.InternalSize.Ultra_Small
        Me.edPosX_Line.Location = New System.Drawing.Point(3, 3)
        Me.edPosX_Line.MaxValue = 50000.0!
        Me.edPosX_Line.MinValue = 1.0!
        Me.edPosX_Line.Name = "edPosX_Line"
        Me.edPosX_Line.Padding = New System.Windows.Forms.Padding(5)
        Me.edPosX_Line.ShowValueOnDisable = True
        Me.edPosX_Line.Size = New System.Drawing.Size(103, 33)
        Me.edPosX_Line.TabIndex = 2
        Me.edPosX_Line.UnderlineValue = True
        Me.edPosX_Line.UnitText = ""
        Me.edPosX_Line.UseMeasurement = True
        Me.edPosX_Line.UserDrawText = False
        Me.edPosX_Line.UserText = ""
        Me.edPosX_Line.Value = 100.0R
        Me.edPosX_Line.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edPosX_Line.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.edPosX_Line.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edPosX_Line.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edPosX_Line.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'InputLabel1
        '
        Me.InputLabel1.AllowChangeValueMouseUpDown = True
        Me.InputLabel1.AllowInputAfterDoubleClick = True
        Me.InputLabel1.Caption = "Hardness"
        Me.InputLabel1.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.InputLabel1.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.InputLabel1.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.InputLabel1.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.InputLabel1.DecimalPlaces = 0
        Me.InputLabel1.Default_Unit_Imperial = """"
        Me.InputLabel1.Default_Unit_Metric = "cm"
        Me.InputLabel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.InputLabel1.HideCaption = False
        Me.InputLabel1.Increment = 1.0!
        Me.InputLabel1.IncrementLarge = 10.0!
        Me.InputLabel1.Indeterminate = False
        Me.InputLabel1.InternalSize = Globals.InternalSize.Ultra_Small
        Me.InputLabel1.Location = New System.Drawing.Point(221, 3)
        Me.InputLabel1.MaxValue = 100.0!
        Me.InputLabel1.MinValue = 0.0!
        Me.InputLabel1.Name = "InputLabel1"
        Me.InputLabel1.Padding = New System.Windows.Forms.Padding(5)
        Me.InputLabel1.ShowValueOnDisable = True
        Me.InputLabel1.Size = New System.Drawing.Size(104, 33)
        Me.InputLabel1.TabIndex = 3
        Me.InputLabel1.UnderlineValue = True
        Me.InputLabel1.UnitText = " %"
        Me.InputLabel1.UseMeasurement = False
        Me.InputLabel1.UserDrawText = False
        Me.InputLabel1.UserText = ""
        Me.InputLabel1.Value = 5.0R
        Me.InputLabel1.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.InputLabel1.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.InputLabel1.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputLabel1.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.InputLabel1.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'InputLabel2
        '
        Me.InputLabel2.AllowChangeValueMouseUpDown = True
        Me.InputLabel2.AllowInputAfterDoubleClick = True
        Me.InputLabel2.Caption = "Strength"
        Me.InputLabel2.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.InputLabel2.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.InputLabel2.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.InputLabel2.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.InputLabel2.DecimalPlaces = 0
        Me.InputLabel2.Default_Unit_Imperial = """"
        Me.InputLabel2.Default_Unit_Metric = "cm"
        Me.InputLabel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.InputLabel2.HideCaption = False
        Me.InputLabel2.Increment = 1.0!
        Me.InputLabel2.IncrementLarge = 10.0!
        Me.InputLabel2.Indeterminate = False
        Me.InputLabel2.InternalSize = Globals.InternalSize.Ultra_Small
        Me.InputLabel2.Location = New System.Drawing.Point(112, 3)
        Me.InputLabel2.MaxValue = 50000.0!
        Me.InputLabel2.MinValue = 0.0!
        Me.InputLabel2.Name = "InputLabel2"
        Me.InputLabel2.Padding = New System.Windows.Forms.Padding(5)
        Me.InputLabel2.ShowValueOnDisable = True
        Me.InputLabel2.Size = New System.Drawing.Size(103, 33)
        Me.InputLabel2.TabIndex = 4
        Me.InputLabel2.UnderlineValue = True
        Me.InputLabel2.UnitText = " %"
        Me.InputLabel2.UseMeasurement = False
        Me.InputLabel2.UserDrawText = False
        Me.InputLabel2.UserText = ""
        Me.InputLabel2.Value = 10.0R
        Me.InputLabel2.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.InputLabel2.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.InputLabel2.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputLabel2.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.InputLabel2.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.Controls.Add(Me.InputLabel1, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.edPosX_Line, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.InputLabel2, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 25)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(328, 39)
        Me.TableLayoutPanel1.TabIndex = 6
        '
        'btnToolType
        '
        Me.btnToolType.AllowDrawControlBoxes = False
        Me.btnToolType.ButtonAutoSize = True
        Me.btnToolType.ButtonWidth = 96
        Me.btnToolType.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnToolType.DrawText = True
        Me.btnToolType.IconSize = 16
        Me.btnToolType.Location = New System.Drawing.Point(0, 0)
        Me.btnToolType.MultiSelect = False
        Me.btnToolType.Name = "btnToolType"
        Me.btnToolType.SelectedIndex = 2
        Me.btnToolType.Size = New System.Drawing.Size(334, 35)
        Me.btnToolType.TabIndex = 7
        '
        'Button1
        '
        Me.Button1.Image = Global.Depence_2.My.Resources.Resources.folder_icon
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(12, 26)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(122, 23)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "Load Heightmap"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Image = Global.Depence_2.My.Resources.Resources.delete
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(142, 26)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(105, 23)
        Me.Button2.TabIndex = 9
        Me.Button2.Text = "Reset Terrain"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button2.UseVisualStyleBackColor = True
        '
        'cbLimits
        '
        Me.cbLimits.AutoSize = True
        Me.cbLimits.Location = New System.Drawing.Point(12, 36)
        Me.cbLimits.Name = "cbLimits"
        Me.cbLimits.Size = New System.Drawing.Size(77, 17)
        Me.cbLimits.TabIndex = 10
        Me.cbLimits.Text = "Use Limits"
        Me.cbLimits.UseVisualStyleBackColor = True
        '
        'CollapsePanel1
        '
        Me.CollapsePanel1.Collapsed = False
        Me.CollapsePanel1.Controls.Add(Me.edMaxHeight)
        Me.CollapsePanel1.Controls.Add(Me.cbLimits)
        Me.CollapsePanel1.Controls.Add(Me.edMinHeight)
        Me.CollapsePanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CollapsePanel1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CollapsePanel1.HeaderColorDown = System.Drawing.SystemColors.ControlDark
        Me.CollapsePanel1.HeaderColorUp = System.Drawing.SystemColors.ControlDark
        Me.CollapsePanel1.HeaderFontColor = System.Drawing.SystemColors.ControlText
        Me.CollapsePanel1.HeaderHeight = 15.0!
        Me.CollapsePanel1.HeaderText = "Height limits"
        Me.CollapsePanel1.Location = New System.Drawing.Point(0, 102)
        Me.CollapsePanel1.Name = "CollapsePanel1"
        Me.CollapsePanel1.Size = New System.Drawing.Size(334, 65)
        Me.CollapsePanel1.TabIndex = 11
        '
        'edMaxHeight
        '
        Me.edMaxHeight.AllowChangeValueMouseUpDown = True
        Me.edMaxHeight.AllowInputAfterDoubleClick = True
        Me.edMaxHeight.Caption = "Max Height"
        Me.edMaxHeight.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edMaxHeight.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edMaxHeight.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.edMaxHeight.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edMaxHeight.DecimalPlaces = 0
        Me.edMaxHeight.Default_Unit_Imperial = """"
        Me.edMaxHeight.Default_Unit_Metric = "cm"
        Me.edMaxHeight.Enabled = False
        Me.edMaxHeight.HideCaption = False
        Me.edMaxHeight.Increment = 1.0!
        Me.edMaxHeight.IncrementLarge = 10.0!
        Me.edMaxHeight.Indeterminate = False
        Me.edMaxHeight.InternalSize = Globals.InternalSize.Ultra_Small
        Me.edMaxHeight.Location = New System.Drawing.Point(195, 21)
        Me.edMaxHeight.MaxValue = 500000.0!
        Me.edMaxHeight.MinValue = -500000.0!
        Me.edMaxHeight.Name = "edMaxHeight"
        Me.edMaxHeight.ShowValueOnDisable = True
        Me.edMaxHeight.Size = New System.Drawing.Size(75, 32)
        Me.edMaxHeight.TabIndex = 1
        Me.edMaxHeight.UnderlineValue = True
        Me.edMaxHeight.UnitText = ""
        Me.edMaxHeight.UseMeasurement = True
        Me.edMaxHeight.UserDrawText = False
        Me.edMaxHeight.UserText = ""
        Me.edMaxHeight.Value = 50000.0R
        Me.edMaxHeight.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edMaxHeight.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.edMaxHeight.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edMaxHeight.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edMaxHeight.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'edMinHeight
        '
        Me.edMinHeight.AllowChangeValueMouseUpDown = True
        Me.edMinHeight.AllowInputAfterDoubleClick = True
        Me.edMinHeight.Caption = "Min Height"
        Me.edMinHeight.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edMinHeight.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edMinHeight.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.edMinHeight.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edMinHeight.DecimalPlaces = 0
        Me.edMinHeight.Default_Unit_Imperial = """"
        Me.edMinHeight.Default_Unit_Metric = "cm"
        Me.edMinHeight.Enabled = False
        Me.edMinHeight.HideCaption = False
        Me.edMinHeight.Increment = 1.0!
        Me.edMinHeight.IncrementLarge = 10.0!
        Me.edMinHeight.Indeterminate = False
        Me.edMinHeight.InternalSize = Globals.InternalSize.Ultra_Small
        Me.edMinHeight.Location = New System.Drawing.Point(109, 21)
        Me.edMinHeight.MaxValue = 500000.0!
        Me.edMinHeight.MinValue = -500000.0!
        Me.edMinHeight.Name = "edMinHeight"
        Me.edMinHeight.ShowValueOnDisable = True
        Me.edMinHeight.Size = New System.Drawing.Size(66, 32)
        Me.edMinHeight.TabIndex = 1
        Me.edMinHeight.UnderlineValue = True
        Me.edMinHeight.UnitText = ""
        Me.edMinHeight.UseMeasurement = True
        Me.edMinHeight.UserDrawText = False
        Me.edMinHeight.UserText = ""
        Me.edMinHeight.Value = 0.0R
        Me.edMinHeight.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edMinHeight.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.edMinHeight.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edMinHeight.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edMinHeight.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'CollapsePanel2
        '
        Me.CollapsePanel2.Collapsed = False
        Me.CollapsePanel2.Controls.Add(Me.TableLayoutPanel1)
        Me.CollapsePanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.CollapsePanel2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CollapsePanel2.HeaderColorDown = System.Drawing.SystemColors.ControlDark
        Me.CollapsePanel2.HeaderColorUp = System.Drawing.SystemColors.ControlDark
        Me.CollapsePanel2.HeaderFontColor = System.Drawing.SystemColors.ControlText
        Me.CollapsePanel2.HeaderHeight = 15.0!
        Me.CollapsePanel2.HeaderText = "Draw options"
        Me.CollapsePanel2.Location = New System.Drawing.Point(0, 35)
        Me.CollapsePanel2.Name = "CollapsePanel2"
        Me.CollapsePanel2.Size = New System.Drawing.Size(334, 67)
        Me.CollapsePanel2.TabIndex = 12
        '
        'CollapsePanel3
        '
        Me.CollapsePanel3.Collapsed = False
        Me.CollapsePanel3.Controls.Add(Me.Button1)
        Me.CollapsePanel3.Controls.Add(Me.Button2)
        Me.CollapsePanel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.CollapsePanel3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CollapsePanel3.HeaderColorDown = System.Drawing.SystemColors.ControlDark
        Me.CollapsePanel3.HeaderColorUp = System.Drawing.SystemColors.ControlDark
        Me.CollapsePanel3.HeaderFontColor = System.Drawing.SystemColors.ControlText
        Me.CollapsePanel3.HeaderHeight = 15.0!
        Me.CollapsePanel3.HeaderText = "Height Map"
        Me.CollapsePanel3.Location = New System.Drawing.Point(0, 167)
        Me.CollapsePanel3.Name = "CollapsePanel3"
        Me.CollapsePanel3.Size = New System.Drawing.Size(334, 61)
        Me.CollapsePanel3.TabIndex = 12
        '
        'TerrainSurfaceTool
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.CollapsePanel3)
        Me.Controls.Add(Me.CollapsePanel1)
        Me.Controls.Add(Me.CollapsePanel2)
        Me.Controls.Add(Me.btnToolType)
        Me.Name = "TerrainSurfaceTool"
        Me.Size = New System.Drawing.Size(334, 298)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.CollapsePanel1.ResumeLayout(False)
        Me.CollapsePanel1.PerformLayout()
        Me.CollapsePanel2.ResumeLayout(False)
        Me.CollapsePanel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents edPosX_Line As DControls.InputLabel
    Friend WithEvents InputLabel1 As DControls.InputLabel
    Friend WithEvents InputLabel2 As DControls.InputLabel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnToolType As DControls.SNButtonGroup
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents cbLimits As System.Windows.Forms.CheckBox
    Friend WithEvents CollapsePanel1 As DControls.CollapsePanel
    Friend WithEvents edMaxHeight As DControls.InputLabel
    Friend WithEvents edMinHeight As DControls.InputLabel
    Friend WithEvents CollapsePanel2 As DControls.CollapsePanel
    Friend WithEvents CollapsePanel3 As DControls.CollapsePanel
End Class
