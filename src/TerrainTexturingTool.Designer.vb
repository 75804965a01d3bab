<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TerrainTexturingTool
    Inherits System.Windows.Forms.UserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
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

    ' Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ' NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    ' Se puede modificar usando el Diseñador de Windows Forms.  
    ' No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddLayerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddGrassLayerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteLayerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MoveUpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MoveDownToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CollapsePanel2 = New DControls.CollapsePanel()
        Me.SnPropertyGrid1 = New SNPropertyGrid()
        Me.CollapsePanel1 = New DControls.CollapsePanel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnPaint = New System.Windows.Forms.ToolStripButton()
        Me.btnErase = New System.Windows.Forms.ToolStripButton()
        Me.btnPattern = New System.Windows.Forms.ToolStripDropDownButton()
        Me.NoneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnFill = New System.Windows.Forms.ToolStripButton()
        Me.btnClear = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.edHardness = New DControls.InputLabel()
        Me.edToolSize = New DControls.InputLabel()
        Me.edStrength = New DControls.InputLabel()
        Me.HorzImageList1 = New DControls.HorzImageList()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.CollapsePanel2.SuspendLayout()
        Me.CollapsePanel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddLayerToolStripMenuItem, Me.AddGrassLayerToolStripMenuItem, Me.DeleteLayerToolStripMenuItem, Me.ToolStripMenuItem1, Me.MoveUpToolStripMenuItem, Me.MoveDownToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(159, 120)
        '
        'AddLayerToolStripMenuItem
        '
        Me.AddLayerToolStripMenuItem.Name = "AddLayerToolStripMenuItem"
        Me.AddLayerToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.AddLayerToolStripMenuItem.Text = "Add Layer"
        '
        'AddGrassLayerToolStripMenuItem
        '
        Me.AddGrassLayerToolStripMenuItem.Name = "AddGrassLayerToolStripMenuItem"
        Me.AddGrassLayerToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.AddGrassLayerToolStripMenuItem.Text = "Add Grass Layer"
        '
        'DeleteLayerToolStripMenuItem
        '
        Me.DeleteLayerToolStripMenuItem.Name = "DeleteLayerToolStripMenuItem"
        Me.DeleteLayerToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.DeleteLayerToolStripMenuItem.Text = "Delete Layer"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(155, 6)
        '
        'MoveUpToolStripMenuItem
        '
        Me.MoveUpToolStripMenuItem.Name = "MoveUpToolStripMenuItem"
        Me.MoveUpToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.MoveUpToolStripMenuItem.Text = "Move Up"
        '
        'MoveDownToolStripMenuItem
        '
        Me.MoveDownToolStripMenuItem.Name = "MoveDownToolStripMenuItem"
        Me.MoveDownToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.MoveDownToolStripMenuItem.Text = "Move Down"
        '
        'CollapsePanel2
        '
        Me.CollapsePanel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.CollapsePanel2.Collapsed = False
        Me.CollapsePanel2.Controls.Add(Me.SnPropertyGrid1)
        Me.CollapsePanel2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CollapsePanel2.HeaderColorDown = System.Drawing.SystemColors.ControlDark
        Me.CollapsePanel2.HeaderColorUp = System.Drawing.SystemColors.ControlDark
        Me.CollapsePanel2.HeaderFontColor = System.Drawing.SystemColors.ControlText
        Me.CollapsePanel2.HeaderHeight = 15.0!
        Me.CollapsePanel2.HeaderText = "Layer Settings"
        Me.CollapsePanel2.Location = New System.Drawing.Point(0, 152)
        Me.CollapsePanel2.Name = "CollapsePanel2"
        Me.CollapsePanel2.Size = New System.Drawing.Size(298, 178)
        Me.CollapsePanel2.TabIndex = 13
        '
        'SnPropertyGrid1
        '
        Me.SnPropertyGrid1.AllowDrop = True
        Me.SnPropertyGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SnPropertyGrid1.Location = New System.Drawing.Point(0, 0)
        Me.SnPropertyGrid1.Name = "SnPropertyGrid1"
        Me.SnPropertyGrid1.Padding = New System.Windows.Forms.Padding(0, 12, 0, 0)
        Me.SnPropertyGrid1.Size = New System.Drawing.Size(298, 178)
        Me.SnPropertyGrid1.TabIndex = 1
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
        Me.CollapsePanel1.Size = New System.Drawing.Size(301, 85)
        Me.CollapsePanel1.TabIndex = 14
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnPaint, Me.btnErase, Me.btnPattern, Me.ToolStripSeparator1, Me.btnFill, Me.btnClear})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 17)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(301, 25)
        Me.ToolStrip1.TabIndex = 7
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnPaint
        '
        Me.btnPaint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPaint.Image = Global.Depence_2.My.Resources.Resources.Brush
        Me.btnPaint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPaint.Name = "btnPaint"
        Me.btnPaint.Size = New System.Drawing.Size(23, 22)
        Me.btnPaint.Text = "Paint"
        '
        'btnErase
        '
        Me.btnErase.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnErase.Image = Global.Depence_2.My.Resources.Resources.Erase_48
        Me.btnErase.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnErase.Name = "btnErase"
        Me.btnErase.Size = New System.Drawing.Size(23, 22)
        Me.btnErase.Text = "Erase"
        '
        'btnPattern
        '
        Me.btnPattern.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPattern.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NoneToolStripMenuItem})
        Me.btnPattern.Image = Global.Depence_2.My.Resources.Resources.Circle
        Me.btnPattern.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPattern.Name = "btnPattern"
        Me.btnPattern.Size = New System.Drawing.Size(29, 22)
        Me.btnPattern.Text = "ToolStripDropDownButton1"
        '
        'NoneToolStripMenuItem
        '
        Me.NoneToolStripMenuItem.Name = "NoneToolStripMenuItem"
        Me.NoneToolStripMenuItem.Size = New System.Drawing.Size(103, 22)
        Me.NoneToolStripMenuItem.Text = "None"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'btnFill
        '
        Me.btnFill.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnFill.Image = Global.Depence_2.My.Resources.Resources.Fill_Color_48
        Me.btnFill.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFill.Name = "btnFill"
        Me.btnFill.Size = New System.Drawing.Size(23, 22)
        Me.btnFill.Text = "Fill Layer"
        '
        'btnClear
        '
        Me.btnClear.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnClear.Image = Global.Depence_2.My.Resources.Resources.delete
        Me.btnClear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(23, 22)
        Me.btnClear.Text = "Clear Layer"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel2.Controls.Add(Me.edHardness, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.edToolSize, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.edStrength, 1, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 43)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(295, 39)
        Me.TableLayoutPanel2.TabIndex = 6
        '
        'edHardness
        '
        Me.edHardness.AllowChangeValueMouseUpDown = True
        Me.edHardness.AllowInputAfterDoubleClick = True
        Me.edHardness.Caption = "Hardness"
        Me.edHardness.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edHardness.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edHardness.CaptionVerticalAlignment = System.Drawing.StringAlignment.[Near]
        Me.edHardness.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edHardness.DecimalPlaces = 0
        Me.edHardness.Default_Unit_Imperial = """"
        Me.edHardness.Default_Unit_Metric = "cm"
        Me.edHardness.Dock = System.Windows.Forms.DockStyle.Fill
        Me.edHardness.HideCaption = False
        Me.edHardness.Increment = 1.0!
        Me.edHardness.IncrementLarge = 10.0!
        Me.edHardness.Indeterminate = False
        Me.edHardness.InternalSize = Globals.InternalSize.Single
        Me.edHardness.Location = New System.Drawing.Point(199, 3)
        Me.edHardness.MaxValue = 100.0!
        Me.edHardness.MinValue = 0.0!
        Me.edHardness.Name = "edHardness"
        Me.edHardness.Padding = New System.Windows.Forms.Padding(5)
        Me.edHardness.ShowValueOnDisable = True
        Me.edHardness.Size = New System.Drawing.Size(93, 33)
        Me.edHardness.TabIndex = 3
        Me.edHardness.UnderlineValue = True
        Me.edHardness.UnitText = " %"
        Me.edHardness.UseMeasurement = False
        Me.edHardness.UserDrawText = False
        Me.edHardness.UserText = ""
        Me.edHardness.Value = 5.0R
        Me.edHardness.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edHardness.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.edHardness.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edHardness.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edHardness.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'edToolSize
        '
        Me.edToolSize.AllowChangeValueMouseUpDown = True
        Me.edToolSize.AllowInputAfterDoubleClick = True
        Me.edToolSize.Caption = "Tool Radius"
        Me.edToolSize.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edToolSize.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edToolSize.CaptionVerticalAlignment = System.Drawing.StringAlignment.[Near]
        Me.edToolSize.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edToolSize.DecimalPlaces = 0
        Me.edToolSize.Default_Unit_Imperial = """"
        Me.edToolSize.Default_Unit_Metric = "cm"
        Me.edToolSize.Dock = System.Windows.Forms.DockStyle.Fill
        Me.edToolSize.HideCaption = False
        Me.edToolSize.Increment = 1.0!
        Me.edToolSize.IncrementLarge = 10.0!
        Me.edToolSize.Indeterminate = False
        Me.edToolSize.InternalSize = Globals.InternalSize.Single
        Me.edToolSize.Location = New System.Drawing.Point(3, 3)
        Me.edToolSize.MaxValue = 50000.0!
        Me.edToolSize.MinValue = 1.0!
        Me.edToolSize.Name = "edToolSize"
        Me.edToolSize.Padding = New System.Windows.Forms.Padding(5)
        Me.edToolSize.ShowValueOnDisable = True
        Me.edToolSize.Size = New System.Drawing.Size(92, 33)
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
        Me.edToolSize.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'edStrength
        '
        Me.edStrength.AllowChangeValueMouseUpDown = True
        Me.edStrength.AllowInputAfterDoubleClick = True
        Me.edStrength.Caption = "Strength"
        Me.edStrength.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edStrength.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edStrength.CaptionVerticalAlignment = System.Drawing.StringAlignment.[Near]
        Me.edStrength.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edStrength.DecimalPlaces = 0
        Me.edStrength.Default_Unit_Imperial = """"
        Me.edStrength.Default_Unit_Metric = "cm"
        Me.edStrength.Dock = System.Windows.Forms.DockStyle.Fill
        Me.edStrength.HideCaption = False
        Me.edStrength.Increment = 1.0!
        Me.edStrength.IncrementLarge = 10.0!
        Me.edStrength.Indeterminate = False
        Me.edStrength.InternalSize = Globals.InternalSize.Single
        Me.edStrength.Location = New System.Drawing.Point(101, 3)
        Me.edStrength.MaxValue = 50000.0!
        Me.edStrength.MinValue = 0.0!
        Me.edStrength.Name = "edStrength"
        Me.edStrength.Padding = New System.Windows.Forms.Padding(5)
        Me.edStrength.ShowValueOnDisable = True
        Me.edStrength.Size = New System.Drawing.Size(92, 33)
        Me.edStrength.TabIndex = 4
        Me.edStrength.UnderlineValue = True
        Me.edStrength.UnitText = " %"
        Me.edStrength.UseMeasurement = False
        Me.edStrength.UserDrawText = False
        Me.edStrength.UserText = ""
        Me.edStrength.Value = 10.0R
        Me.edStrength.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edStrength.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.edStrength.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edStrength.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edStrength.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'HorzImageList1
        '
        Me.HorzImageList1.AllowDrop = True
        Me.HorzImageList1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.HorzImageList1.Dock = System.Windows.Forms.DockStyle.Top
        Me.HorzImageList1.EmptyInfoText = "Drop Materials here"
        Me.HorzImageList1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HorzImageList1.ItemWidth = 100
        Me.HorzImageList1.Location = New System.Drawing.Point(0, 0)
        Me.HorzImageList1.Name = "HorzImageList1"
        Me.HorzImageList1.SelectedIndex = -1
        Me.HorzImageList1.Size = New System.Drawing.Size(301, 67)
        Me.HorzImageList1.TabIndex = 0
        '
        'TerrainTexturingTool
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.CollapsePanel2)
        Me.Controls.Add(Me.CollapsePanel1)
        Me.Controls.Add(Me.HorzImageList1)
        Me.Name = "TerrainTexturingTool"
        Me.Size = New System.Drawing.Size(301, 333)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.CollapsePanel2.ResumeLayout(False)
        Me.CollapsePanel1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents HorzImageList1 As DControls.HorzImageList
    Friend WithEvents CollapsePanel2 As DControls.CollapsePanel
    Friend WithEvents CollapsePanel1 As DControls.CollapsePanel
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents edHardness As DControls.InputLabel
    Friend WithEvents edToolSize As DControls.InputLabel
    Friend WithEvents edStrength As DControls.InputLabel
    Friend WithEvents SnPropertyGrid1 As SNPropertyGrid
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AddLayerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteLayerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents btnFill As ToolStripButton
    Friend WithEvents btnClear As ToolStripButton
    Friend WithEvents btnPaint As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents btnErase As ToolStripButton
    Friend WithEvents btnPattern As ToolStripDropDownButton
    Friend WithEvents NoneToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents MoveUpToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MoveDownToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AddGrassLayerToolStripMenuItem As ToolStripMenuItem
End Class
