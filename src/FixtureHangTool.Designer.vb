<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FixtureHangTool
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
        Me.components = New System.ComponentModel.Container()
        Me.HorzImageList1 = New DControls.HorzImageList()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MoveLeftToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MoveRightToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CollapsePanel2 = New DControls.CollapsePanel()
        Me.cbPerElement = New System.Windows.Forms.CheckBox()
        Me.edElemTo = New DControls.InputLabel()
        Me.edTo = New DControls.InputLabel()
        Me.edElemFrom = New DControls.InputLabel()
        Me.edFrom = New DControls.InputLabel()
        Me.edNum = New DControls.InputLabel()
        Me.CollapsePanel6 = New DControls.CollapsePanel()
        Me.edSplineShift = New DControls.InputLabel()
        Me.cbSplineAnglesActive = New System.Windows.Forms.CheckBox()
        Me.edSplineRotOffZ = New DControls.InputLabel()
        Me.cbSplineAlign = New System.Windows.Forms.ComboBox()
        Me.edSplineRotOffY = New DControls.InputLabel()
        Me.edSplineRotOffX = New DControls.InputLabel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.CollapsePanel2.SuspendLayout()
        Me.CollapsePanel6.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'HorzImageList1
        '
        Me.HorzImageList1.AllowDrop = True
        Me.HorzImageList1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.HorzImageList1.Dock = System.Windows.Forms.DockStyle.Top
        Me.HorzImageList1.EmptyInfoText = "Drop Fixtures here"
        Me.HorzImageList1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HorzImageList1.ItemWidth = 100
        Me.HorzImageList1.Location = New System.Drawing.Point(0, 0)
        Me.HorzImageList1.Name = "HorzImageList1"
        Me.HorzImageList1.SelectedIndex = -1
        Me.HorzImageList1.Size = New System.Drawing.Size(451, 67)
        Me.HorzImageList1.TabIndex = 2
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteToolStripMenuItem, Me.ToolStripMenuItem1, Me.MoveLeftToolStripMenuItem, Me.MoveRightToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(136, 76)
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(135, 22)
        Me.DeleteToolStripMenuItem.Text = "Delete"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(132, 6)
        '
        'MoveLeftToolStripMenuItem
        '
        Me.MoveLeftToolStripMenuItem.Name = "MoveLeftToolStripMenuItem"
        Me.MoveLeftToolStripMenuItem.Size = New System.Drawing.Size(135, 22)
        Me.MoveLeftToolStripMenuItem.Text = "Move Left"
        '
        'MoveRightToolStripMenuItem
        '
        Me.MoveRightToolStripMenuItem.Name = "MoveRightToolStripMenuItem"
        Me.MoveRightToolStripMenuItem.Size = New System.Drawing.Size(135, 22)
        Me.MoveRightToolStripMenuItem.Text = "Move Right"
        '
        'CollapsePanel2
        '
        Me.CollapsePanel2.Collapsed = False
        Me.CollapsePanel2.Controls.Add(Me.cbPerElement)
        Me.CollapsePanel2.Controls.Add(Me.edElemTo)
        Me.CollapsePanel2.Controls.Add(Me.edTo)
        Me.CollapsePanel2.Controls.Add(Me.edElemFrom)
        Me.CollapsePanel2.Controls.Add(Me.edFrom)
        Me.CollapsePanel2.Controls.Add(Me.edNum)
        Me.CollapsePanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.CollapsePanel2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CollapsePanel2.HeaderColorDown = System.Drawing.SystemColors.ControlDark
        Me.CollapsePanel2.HeaderColorUp = System.Drawing.SystemColors.ControlDark
        Me.CollapsePanel2.HeaderFontColor = System.Drawing.SystemColors.ControlText
        Me.CollapsePanel2.HeaderHeight = 15.0!
        Me.CollapsePanel2.HeaderText = "Placement"
        Me.CollapsePanel2.Location = New System.Drawing.Point(0, 67)
        Me.CollapsePanel2.Name = "CollapsePanel2"
        Me.CollapsePanel2.Size = New System.Drawing.Size(451, 107)
        Me.CollapsePanel2.TabIndex = 17
        '
        'cbPerElement
        '
        Me.cbPerElement.Font = New System.Drawing.Font("Source Sans Pro", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbPerElement.Location = New System.Drawing.Point(151, 27)
        Me.cbPerElement.Name = "cbPerElement"
        Me.cbPerElement.Size = New System.Drawing.Size(109, 17)
        Me.cbPerElement.TabIndex = 2
        Me.cbPerElement.Text = "per Element"
        Me.cbPerElement.UseVisualStyleBackColor = True
        '
        'edElemTo
        '
        Me.edElemTo.AllowChangeValueMouseUpDown = True
        Me.edElemTo.AllowInputAfterDoubleClick = True
        Me.edElemTo.Caption = "To: "
        Me.edElemTo.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edElemTo.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edElemTo.CaptionVerticalAlignment = System.Drawing.StringAlignment.Center
        Me.edElemTo.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edElemTo.DecimalPlaces = 0
        Me.edElemTo.Default_Unit_Imperial = """"
        Me.edElemTo.Default_Unit_Metric = "cm"
        Me.edElemTo.Font = New System.Drawing.Font("Source Sans Pro", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edElemTo.HideCaption = False
        Me.edElemTo.Increment = 1.0!
        Me.edElemTo.IncrementLarge = 10.0!
        Me.edElemTo.Indeterminate = False
        Me.edElemTo.InternalSize = Globals.InternalSize.Centimeter
        Me.edElemTo.Location = New System.Drawing.Point(148, 73)
        Me.edElemTo.MaxValue = 100.0!
        Me.edElemTo.MinValue = 0.0!
        Me.edElemTo.Name = "edElemTo"
        Me.edElemTo.ShowValueOnDisable = True
        Me.edElemTo.Size = New System.Drawing.Size(60, 16)
        Me.edElemTo.TabIndex = 1
        Me.edElemTo.UnderlineValue = True
        Me.edElemTo.UnitText = "%"
        Me.edElemTo.UseMeasurement = False
        Me.edElemTo.UserDrawText = False
        Me.edElemTo.UserText = ""
        Me.edElemTo.Value = 100.0R
        Me.edElemTo.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.edElemTo.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.edElemTo.ValueFont = New System.Drawing.Font("Source Sans Pro", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edElemTo.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edElemTo.ValueOffset = 0.0!
        Me.edElemTo.ValueVerticalAlignment = System.Drawing.StringAlignment.Center
        '
        'edTo
        '
        Me.edTo.AllowChangeValueMouseUpDown = True
        Me.edTo.AllowInputAfterDoubleClick = True
        Me.edTo.Caption = "To: "
        Me.edTo.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edTo.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edTo.CaptionVerticalAlignment = System.Drawing.StringAlignment.Center
        Me.edTo.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edTo.DecimalPlaces = 0
        Me.edTo.Default_Unit_Imperial = """"
        Me.edTo.Default_Unit_Metric = "cm"
        Me.edTo.Font = New System.Drawing.Font("Source Sans Pro", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edTo.HideCaption = False
        Me.edTo.Increment = 1.0!
        Me.edTo.IncrementLarge = 10.0!
        Me.edTo.Indeterminate = False
        Me.edTo.InternalSize = Globals.InternalSize.Centimeter
        Me.edTo.Location = New System.Drawing.Point(148, 51)
        Me.edTo.MaxValue = 100.0!
        Me.edTo.MinValue = 0.0!
        Me.edTo.Name = "edTo"
        Me.edTo.ShowValueOnDisable = True
        Me.edTo.Size = New System.Drawing.Size(60, 16)
        Me.edTo.TabIndex = 1
        Me.edTo.UnderlineValue = True
        Me.edTo.UnitText = "%"
        Me.edTo.UseMeasurement = False
        Me.edTo.UserDrawText = False
        Me.edTo.UserText = ""
        Me.edTo.Value = 100.0R
        Me.edTo.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.edTo.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.edTo.ValueFont = New System.Drawing.Font("Source Sans Pro", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edTo.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edTo.ValueOffset = 0.0!
        Me.edTo.ValueVerticalAlignment = System.Drawing.StringAlignment.Center
        '
        'edElemFrom
        '
        Me.edElemFrom.AllowChangeValueMouseUpDown = True
        Me.edElemFrom.AllowInputAfterDoubleClick = True
        Me.edElemFrom.Caption = "Element Limit:"
        Me.edElemFrom.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edElemFrom.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edElemFrom.CaptionVerticalAlignment = System.Drawing.StringAlignment.Center
        Me.edElemFrom.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edElemFrom.DecimalPlaces = 0
        Me.edElemFrom.Default_Unit_Imperial = """"
        Me.edElemFrom.Default_Unit_Metric = "cm"
        Me.edElemFrom.Font = New System.Drawing.Font("Source Sans Pro", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edElemFrom.HideCaption = False
        Me.edElemFrom.Increment = 1.0!
        Me.edElemFrom.IncrementLarge = 10.0!
        Me.edElemFrom.Indeterminate = False
        Me.edElemFrom.InternalSize = Globals.InternalSize.Centimeter
        Me.edElemFrom.Location = New System.Drawing.Point(16, 73)
        Me.edElemFrom.MaxValue = 100.0!
        Me.edElemFrom.MinValue = 0.0!
        Me.edElemFrom.Name = "edElemFrom"
        Me.edElemFrom.ShowValueOnDisable = True
        Me.edElemFrom.Size = New System.Drawing.Size(115, 16)
        Me.edElemFrom.TabIndex = 1
        Me.edElemFrom.UnderlineValue = True
        Me.edElemFrom.UnitText = "%"
        Me.edElemFrom.UseMeasurement = False
        Me.edElemFrom.UserDrawText = False
        Me.edElemFrom.UserText = ""
        Me.edElemFrom.Value = 0.0R
        Me.edElemFrom.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.edElemFrom.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.edElemFrom.ValueFont = New System.Drawing.Font("Source Sans Pro", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edElemFrom.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edElemFrom.ValueOffset = 0.0!
        Me.edElemFrom.ValueVerticalAlignment = System.Drawing.StringAlignment.Center
        '
        'edFrom
        '
        Me.edFrom.AllowChangeValueMouseUpDown = True
        Me.edFrom.AllowInputAfterDoubleClick = True
        Me.edFrom.Caption = "Spline from: "
        Me.edFrom.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edFrom.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edFrom.CaptionVerticalAlignment = System.Drawing.StringAlignment.Center
        Me.edFrom.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edFrom.DecimalPlaces = 0
        Me.edFrom.Default_Unit_Imperial = """"
        Me.edFrom.Default_Unit_Metric = "cm"
        Me.edFrom.Font = New System.Drawing.Font("Source Sans Pro", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edFrom.HideCaption = False
        Me.edFrom.Increment = 1.0!
        Me.edFrom.IncrementLarge = 10.0!
        Me.edFrom.Indeterminate = False
        Me.edFrom.InternalSize = Globals.InternalSize.Centimeter
        Me.edFrom.Location = New System.Drawing.Point(16, 51)
        Me.edFrom.MaxValue = 100.0!
        Me.edFrom.MinValue = 0.0!
        Me.edFrom.Name = "edFrom"
        Me.edFrom.ShowValueOnDisable = True
        Me.edFrom.Size = New System.Drawing.Size(115, 16)
        Me.edFrom.TabIndex = 1
        Me.edFrom.UnderlineValue = True
        Me.edFrom.UnitText = "%"
        Me.edFrom.UseMeasurement = False
        Me.edFrom.UserDrawText = False
        Me.edFrom.UserText = ""
        Me.edFrom.Value = 0.0R
        Me.edFrom.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.edFrom.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.edFrom.ValueFont = New System.Drawing.Font("Source Sans Pro", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edFrom.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edFrom.ValueOffset = 0.0!
        Me.edFrom.ValueVerticalAlignment = System.Drawing.StringAlignment.Center
        '
        'edNum
        '
        Me.edNum.AllowChangeValueMouseUpDown = True
        Me.edNum.AllowInputAfterDoubleClick = True
        Me.edNum.Caption = "Count:"
        Me.edNum.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edNum.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edNum.CaptionVerticalAlignment = System.Drawing.StringAlignment.Center
        Me.edNum.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edNum.DecimalPlaces = 0
        Me.edNum.Default_Unit_Imperial = """"
        Me.edNum.Default_Unit_Metric = "cm"
        Me.edNum.Font = New System.Drawing.Font("Source Sans Pro", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edNum.HideCaption = False
        Me.edNum.Increment = 1.0!
        Me.edNum.IncrementLarge = 10.0!
        Me.edNum.Indeterminate = False
        Me.edNum.InternalSize = Globals.InternalSize.Centimeter
        Me.edNum.Location = New System.Drawing.Point(16, 29)
        Me.edNum.MaxValue = 10000.0!
        Me.edNum.MinValue = 0.0!
        Me.edNum.Name = "edNum"
        Me.edNum.ShowValueOnDisable = True
        Me.edNum.Size = New System.Drawing.Size(115, 16)
        Me.edNum.TabIndex = 1
        Me.edNum.UnderlineValue = True
        Me.edNum.UnitText = "x"
        Me.edNum.UseMeasurement = False
        Me.edNum.UserDrawText = False
        Me.edNum.UserText = ""
        Me.edNum.Value = 1.0R
        Me.edNum.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.edNum.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.edNum.ValueFont = New System.Drawing.Font("Source Sans Pro", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edNum.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edNum.ValueOffset = 0.0!
        Me.edNum.ValueVerticalAlignment = System.Drawing.StringAlignment.Center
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
        Me.CollapsePanel6.Location = New System.Drawing.Point(0, 174)
        Me.CollapsePanel6.Name = "CollapsePanel6"
        Me.CollapsePanel6.Size = New System.Drawing.Size(451, 68)
        Me.CollapsePanel6.TabIndex = 18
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
        Me.edSplineShift.InternalSize = Globals.InternalSize.Centimeter
        Me.edSplineShift.Location = New System.Drawing.Point(228, 29)
        Me.edSplineShift.MaxValue = 50000.0!
        Me.edSplineShift.MinValue = -50000.0!
        Me.edSplineShift.Name = "edSplineShift"
        Me.edSplineShift.ShowValueOnDisable = True
        Me.edSplineShift.Size = New System.Drawing.Size(59, 32)
        Me.edSplineShift.TabIndex = 7
        Me.edSplineShift.UnderlineValue = True
        Me.edSplineShift.UnitText = ""
        Me.edSplineShift.UseMeasurement = True
        Me.edSplineShift.UserDrawText = False
        Me.edSplineShift.UserText = ""
        Me.edSplineShift.Value = 0.0R
        Me.edSplineShift.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edSplineShift.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.edSplineShift.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edSplineShift.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edSplineShift.ValueOffset = 0.0!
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
        Me.edSplineRotOffZ.InternalSize = Globals.InternalSize.Centimeter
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
        Me.edSplineRotOffZ.ValueOffset = 0.0!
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
        Me.edSplineRotOffY.InternalSize = Globals.InternalSize.Centimeter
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
        Me.edSplineRotOffY.ValueOffset = 0.0!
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
        Me.edSplineRotOffX.InternalSize = Globals.InternalSize.Centimeter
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
        Me.edSplineRotOffX.ValueOffset = 0.0!
        Me.edSplineRotOffX.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 242)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(451, 56)
        Me.Panel1.TabIndex = 19
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(11, 16)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(145, 30)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Create"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'FixtureHangTool
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.CollapsePanel6)
        Me.Controls.Add(Me.CollapsePanel2)
        Me.Controls.Add(Me.HorzImageList1)
        Me.Name = "FixtureHangTool"
        Me.Size = New System.Drawing.Size(451, 445)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.CollapsePanel2.ResumeLayout(False)
        Me.CollapsePanel6.ResumeLayout(False)
        Me.CollapsePanel6.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents HorzImageList1 As DControls.HorzImageList
    Friend WithEvents CollapsePanel2 As DControls.CollapsePanel
    Friend WithEvents edNum As DControls.InputLabel
    Friend WithEvents edTo As DControls.InputLabel
    Friend WithEvents edFrom As DControls.InputLabel
    Friend WithEvents CollapsePanel6 As DControls.CollapsePanel
    Friend WithEvents edSplineShift As DControls.InputLabel
    Friend WithEvents cbSplineAnglesActive As System.Windows.Forms.CheckBox
    Friend WithEvents edSplineRotOffZ As DControls.InputLabel
    Friend WithEvents cbSplineAlign As System.Windows.Forms.ComboBox
    Friend WithEvents edSplineRotOffY As DControls.InputLabel
    Friend WithEvents edSplineRotOffX As DControls.InputLabel
    Friend WithEvents edElemTo As DControls.InputLabel
    Friend WithEvents edElemFrom As DControls.InputLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents cbPerElement As System.Windows.Forms.CheckBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MoveLeftToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MoveRightToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
