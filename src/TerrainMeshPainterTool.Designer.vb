<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TerrainMeshPainterTool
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
        Me.components = New System.ComponentModel.Container()
        Me.HorzImageList1 = New DControls.HorzImageList()
        Me.CollapsePanel1 = New DControls.CollapsePanel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnPaint = New System.Windows.Forms.ToolStripButton()
        Me.btnErase = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.edNumber = New DControls.InputLabel()
        Me.edToolSize = New DControls.InputLabel()
        Me.edMinDistance = New DControls.InputLabel()
        Me.CollapsePanel2 = New DControls.CollapsePanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.InputLabel1 = New DControls.InputLabel()
        Me.edSizeVariance = New DControls.InputLabel()
        Me.edRotationVariance = New DControls.InputLabel()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.RemoveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CollapsePanel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.CollapsePanel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'HorzImageList1
        '
        Me.HorzImageList1.AllowDrop = True
        Me.HorzImageList1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.HorzImageList1.Dock = System.Windows.Forms.DockStyle.Top
        Me.HorzImageList1.EmptyInfoText = "Drop 3D Models here"
        Me.HorzImageList1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HorzImageList1.ItemWidth = 100
        Me.HorzImageList1.Location = New System.Drawing.Point(0, 0)
        Me.HorzImageList1.Name = "HorzImageList1"
        Me.HorzImageList1.SelectedIndex = -1
        Me.HorzImageList1.Size = New System.Drawing.Size(379, 67)
        Me.HorzImageList1.TabIndex = 1
        '
        'CollapsePanel1
        '
        Me.CollapsePanel1.Collapsed = False
        Me.CollapsePanel1.Controls.Add(Me.ToolStrip1)
        Me.CollapsePanel1.Controls.Add(Me.TableLayoutPanel2)
        Me.CollapsePanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CollapsePanel1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CollapsePanel1.HeaderColorDown = System.Drawing.SystemColors.ControlDark
        Me.CollapsePanel1.HeaderColorUp = System.Drawing.SystemColors.ControlDark
        Me.CollapsePanel1.HeaderFontColor = System.Drawing.SystemColors.ControlText
        Me.CollapsePanel1.HeaderHeight = 15.0!
        Me.CollapsePanel1.HeaderText = "Draw options"
        Me.CollapsePanel1.Location = New System.Drawing.Point(0, 67)
        Me.CollapsePanel1.Name = "CollapsePanel1"
        Me.CollapsePanel1.Size = New System.Drawing.Size(379, 85)
        Me.CollapsePanel1.TabIndex = 15
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnPaint, Me.btnErase})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 17)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(379, 25)
        Me.ToolStrip1.TabIndex = 7
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnPaint
        '
        Me.btnPaint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPaint.Image = Global.Depence_2.My.Resources.Resources_3dModels.Brush
        Me.btnPaint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPaint.Name = "btnPaint"
        Me.btnPaint.Size = New System.Drawing.Size(23, 22)
        Me.btnPaint.Text = "Paint"
        '
        'btnErase
        '
        Me.btnErase.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnErase.Image = Global.Depence_2.My.Resources.Resources_3dModels.Erase_48
        Me.btnErase.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnErase.Name = "btnErase"
        Me.btnErase.Size = New System.Drawing.Size(23, 22)
        Me.btnErase.Text = "Erase"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel2.Controls.Add(Me.edNumber, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.edToolSize, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.edMinDistance, 1, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 43)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(373, 39)
        Me.TableLayoutPanel2.TabIndex = 6
        '
        'edNumber
        '
        Me.edNumber.AllowChangeValueMouseUpDown = True
        Me.edNumber.AllowInputAfterDoubleClick = True
        Me.edNumber.Caption = "Number"
        Me.edNumber.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edNumber.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edNumber.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.edNumber.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edNumber.DecimalPlaces = 0
        Me.edNumber.Default_Unit_Imperial = """"
        Me.edNumber.Default_Unit_Metric = "cm"
        Me.edNumber.Dock = System.Windows.Forms.DockStyle.Fill
        Me.edNumber.HideCaption = False
        Me.edNumber.Increment = 1.0!
        Me.edNumber.IncrementLarge = 10.0!
        Me.edNumber.Indeterminate = False
        Me.edNumber.InternalSize = Globals.InternalSize.TierS
        Me.edNumber.Location = New System.Drawing.Point(251, 3)
        Me.edNumber.MaxValue = 100.0!
        Me.edNumber.MinValue = 0.0!
        Me.edNumber.Name = "edNumber"
        Me.edNumber.Padding = New System.Windows.Forms.Padding(5)
        Me.edNumber.ShowValueOnDisable = True
        Me.edNumber.Size = New System.Drawing.Size(119, 33)
        Me.edNumber.TabIndex = 3
        Me.edNumber.UnderlineValue = True
        Me.edNumber.UnitText = " x"
        Me.edNumber.UseMeasurement = False
        Me.edNumber.UserDrawText = False
        Me.edNumber.UserText = ""
        Me.edNumber.Value = 5.0R
        Me.edNumber.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edNumber.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.edNumber.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edNumber.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edNumber.ValueOffset = 0.0!
        Me.edNumber.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'edToolSize
        '
        Me.edToolSize.AllowChangeValueMouseUpDown = True
        Me.edToolSize.AllowInputAfterDoubleClick = True
        Me.edToolSize.Caption = "Tool Radius"
        Me.edToolSize.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edToolSize.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edToolSize.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.edToolSize.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edToolSize.DecimalPlaces = 0
        Me.edToolSize.Default_Unit_Imperial = """"
        Me.edToolSize.Default_Unit_Metric = "cm"
        Me.edToolSize.Dock = System.Windows.Forms.DockStyle.Fill
        Me.edToolSize.HideCaption = False
        Me.edToolSize.Increment = 1.0!
        Me.edToolSize.IncrementLarge = 10.0!
        Me.edToolSize.Indeterminate = False
        Me.edToolSize.InternalSize = Globals.InternalSize.TierS
        Me.edToolSize.Location = New System.Drawing.Point(3, 3)
        Me.edToolSize.MaxValue = 50000.0!
        Me.edToolSize.MinValue = 1.0!
        Me.edToolSize.Name = "edToolSize"
        Me.edToolSize.Padding = New System.Windows.Forms.Padding(5)
        Me.edToolSize.ShowValueOnDisable = True
        Me.edToolSize.Size = New System.Drawing.Size(118, 33)
        Me.edToolSize.TabIndex = 2
        Me.edToolSize.UnderlineValue = True
        Me.edToolSize.UnitText = ""
        Me.edToolSize.UseMeasurement = True
        Me.edToolSize.UserDrawText = False
        Me.edToolSize.UserText = ""
        Me.edToolSize.Value = 100.0R
        Me.edToolSize.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edToolSize.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.edToolSize.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edToolSize.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edToolSize.ValueOffset = 0.0!
        Me.edToolSize.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'edMinDistance
        '
        Me.edMinDistance.AllowChangeValueMouseUpDown = True
        Me.edMinDistance.AllowInputAfterDoubleClick = True
        Me.edMinDistance.Caption = "Distance"
        Me.edMinDistance.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edMinDistance.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edMinDistance.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.edMinDistance.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edMinDistance.DecimalPlaces = 0
        Me.edMinDistance.Default_Unit_Imperial = """"
        Me.edMinDistance.Default_Unit_Metric = "cm"
        Me.edMinDistance.Dock = System.Windows.Forms.DockStyle.Fill
        Me.edMinDistance.HideCaption = False
        Me.edMinDistance.Increment = 1.0!
        Me.edMinDistance.IncrementLarge = 10.0!
        Me.edMinDistance.Indeterminate = False
        Me.edMinDistance.InternalSize = Globals.InternalSize.TierS
        Me.edMinDistance.Location = New System.Drawing.Point(127, 3)
        Me.edMinDistance.MaxValue = 50000.0!
        Me.edMinDistance.MinValue = 0.0!
        Me.edMinDistance.Name = "edMinDistance"
        Me.edMinDistance.Padding = New System.Windows.Forms.Padding(5)
        Me.edMinDistance.ShowValueOnDisable = True
        Me.edMinDistance.Size = New System.Drawing.Size(118, 33)
        Me.edMinDistance.TabIndex = 4
        Me.edMinDistance.UnderlineValue = True
        Me.edMinDistance.UnitText = ""
        Me.edMinDistance.UseMeasurement = True
        Me.edMinDistance.UserDrawText = False
        Me.edMinDistance.UserText = ""
        Me.edMinDistance.Value = 200.0R
        Me.edMinDistance.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edMinDistance.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.edMinDistance.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edMinDistance.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edMinDistance.ValueOffset = 0.0!
        Me.edMinDistance.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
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
        Me.CollapsePanel2.HeaderText = "Randomize"
        Me.CollapsePanel2.Location = New System.Drawing.Point(0, 152)
        Me.CollapsePanel2.Name = "CollapsePanel2"
        Me.CollapsePanel2.Size = New System.Drawing.Size(379, 62)
        Me.CollapsePanel2.TabIndex = 16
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
        Me.TableLayoutPanel1.Controls.Add(Me.edSizeVariance, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.edRotationVariance, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 17)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(373, 39)
        Me.TableLayoutPanel1.TabIndex = 6
        '
        'InputLabel1
        '
        Me.InputLabel1.AllowChangeValueMouseUpDown = True
        Me.InputLabel1.AllowInputAfterDoubleClick = True
        Me.InputLabel1.Caption = "Number"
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
        Me.InputLabel1.InternalSize = Globals.InternalSize.TierS
        Me.InputLabel1.Location = New System.Drawing.Point(251, 3)
        Me.InputLabel1.MaxValue = 100.0!
        Me.InputLabel1.MinValue = 0.0!
        Me.InputLabel1.Name = "InputLabel1"
        Me.InputLabel1.Padding = New System.Windows.Forms.Padding(5)
        Me.InputLabel1.ShowValueOnDisable = True
        Me.InputLabel1.Size = New System.Drawing.Size(119, 33)
        Me.InputLabel1.TabIndex = 3
        Me.InputLabel1.UnderlineValue = True
        Me.InputLabel1.UnitText = " x"
        Me.InputLabel1.UseMeasurement = False
        Me.InputLabel1.UserDrawText = False
        Me.InputLabel1.UserText = ""
        Me.InputLabel1.Value = 5.0R
        Me.InputLabel1.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.InputLabel1.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.InputLabel1.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputLabel1.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.InputLabel1.ValueOffset = 0.0!
        Me.InputLabel1.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'edSizeVariance
        '
        Me.edSizeVariance.AllowChangeValueMouseUpDown = True
        Me.edSizeVariance.AllowInputAfterDoubleClick = True
        Me.edSizeVariance.Caption = "Size"
        Me.edSizeVariance.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edSizeVariance.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edSizeVariance.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.edSizeVariance.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edSizeVariance.DecimalPlaces = 0
        Me.edSizeVariance.Default_Unit_Imperial = """"
        Me.edSizeVariance.Default_Unit_Metric = "cm"
        Me.edSizeVariance.Dock = System.Windows.Forms.DockStyle.Fill
        Me.edSizeVariance.HideCaption = False
        Me.edSizeVariance.Increment = 1.0!
        Me.edSizeVariance.IncrementLarge = 10.0!
        Me.edSizeVariance.Indeterminate = False
        Me.edSizeVariance.InternalSize = Globals.InternalSize.TierS
        Me.edSizeVariance.Location = New System.Drawing.Point(3, 3)
        Me.edSizeVariance.MaxValue = 100.0!
        Me.edSizeVariance.MinValue = 0.0!
        Me.edSizeVariance.Name = "edSizeVariance"
        Me.edSizeVariance.Padding = New System.Windows.Forms.Padding(5)
        Me.edSizeVariance.ShowValueOnDisable = True
        Me.edSizeVariance.Size = New System.Drawing.Size(118, 33)
        Me.edSizeVariance.TabIndex = 2
        Me.edSizeVariance.UnderlineValue = True
        Me.edSizeVariance.UnitText = "%"
        Me.edSizeVariance.UseMeasurement = False
        Me.edSizeVariance.UserDrawText = False
        Me.edSizeVariance.UserText = ""
        Me.edSizeVariance.Value = 10.0R
        Me.edSizeVariance.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edSizeVariance.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.edSizeVariance.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edSizeVariance.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edSizeVariance.ValueOffset = 0.0!
        Me.edSizeVariance.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'edRotationVariance
        '
        Me.edRotationVariance.AllowChangeValueMouseUpDown = True
        Me.edRotationVariance.AllowInputAfterDoubleClick = True
        Me.edRotationVariance.Caption = "Rotation"
        Me.edRotationVariance.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edRotationVariance.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edRotationVariance.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.edRotationVariance.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edRotationVariance.DecimalPlaces = 0
        Me.edRotationVariance.Default_Unit_Imperial = """"
        Me.edRotationVariance.Default_Unit_Metric = "cm"
        Me.edRotationVariance.Dock = System.Windows.Forms.DockStyle.Fill
        Me.edRotationVariance.HideCaption = False
        Me.edRotationVariance.Increment = 1.0!
        Me.edRotationVariance.IncrementLarge = 10.0!
        Me.edRotationVariance.Indeterminate = False
        Me.edRotationVariance.InternalSize = Globals.InternalSize.TierS
        Me.edRotationVariance.Location = New System.Drawing.Point(127, 3)
        Me.edRotationVariance.MaxValue = 100.0!
        Me.edRotationVariance.MinValue = 0.0!
        Me.edRotationVariance.Name = "edRotationVariance"
        Me.edRotationVariance.Padding = New System.Windows.Forms.Padding(5)
        Me.edRotationVariance.ShowValueOnDisable = True
        Me.edRotationVariance.Size = New System.Drawing.Size(118, 33)
        Me.edRotationVariance.TabIndex = 4
        Me.edRotationVariance.UnderlineValue = True
        Me.edRotationVariance.UnitText = "%"
        Me.edRotationVariance.UseMeasurement = False
        Me.edRotationVariance.UserDrawText = False
        Me.edRotationVariance.UserText = ""
        Me.edRotationVariance.Value = 100.0R
        Me.edRotationVariance.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edRotationVariance.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.edRotationVariance.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edRotationVariance.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edRotationVariance.ValueOffset = 0.0!
        Me.edRotationVariance.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RemoveToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(181, 48)
        '
        'RemoveToolStripMenuItem
        '
        Me.RemoveToolStripMenuItem.Name = "RemoveToolStripMenuItem"
        Me.RemoveToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.RemoveToolStripMenuItem.Text = "Remove"
        '
        'TerrainMeshPainterTool
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.CollapsePanel2)
        Me.Controls.Add(Me.CollapsePanel1)
        Me.Controls.Add(Me.HorzImageList1)
        Me.Name = "TerrainMeshPainterTool"
        Me.Size = New System.Drawing.Size(379, 399)
        Me.CollapsePanel1.ResumeLayout(false)
        Me.ToolStrip1.ResumeLayout(false)
        Me.ToolStrip1.PerformLayout
        Me.TableLayoutPanel2.ResumeLayout(false)
        Me.CollapsePanel2.ResumeLayout(false)
        Me.TableLayoutPanel1.ResumeLayout(false)
        Me.ContextMenuStrip1.ResumeLayout(false)
        Me.ResumeLayout(false)

End Sub

    Friend WithEvents HorzImageList1 As DControls.HorzImageList
    Friend WithEvents CollapsePanel1 As DControls.CollapsePanel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnPaint As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnErase As System.Windows.Forms.ToolStripButton
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents edNumber As DControls.InputLabel
    Friend WithEvents edToolSize As DControls.InputLabel
    Friend WithEvents edMinDistance As DControls.InputLabel
    Friend WithEvents CollapsePanel2 As DControls.CollapsePanel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents InputLabel1 As DControls.InputLabel
    Friend WithEvents edSizeVariance As DControls.InputLabel
    Friend WithEvents edRotationVariance As DControls.InputLabel
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents RemoveToolStripMenuItem As ToolStripMenuItem
End Class
