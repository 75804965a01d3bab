<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScreen_Layer
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Form overrides dispose to clean up the component list.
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
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnNewLayer = New System.Windows.Forms.ToolStripButton()
        Me.lvLayers = New System.Windows.Forms.ListView()
        Me.colName = New System.Windows.Forms.ColumnHeader()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnNewLayer})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(284, 25)
        Me.ToolStrip1.TabIndex = 0
        '
        'btnNewLayer
        '
        Me.btnNewLayer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnNewLayer.Name = "btnNewLayer"
        Me.btnNewLayer.Size = New System.Drawing.Size(67, 22)
        Me.btnNewLayer.Text = "New Layer"
        '
        'lvLayers
        '
        Me.lvLayers.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colName})
        Me.lvLayers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvLayers.FullRowSelect = True
        Me.lvLayers.HideSelection = False
        Me.lvLayers.Location = New System.Drawing.Point(0, 25)
        Me.lvLayers.MultiSelect = False
        Me.lvLayers.Name = "lvLayers"
        Me.lvLayers.Size = New System.Drawing.Size(284, 286)
        Me.lvLayers.TabIndex = 1
        Me.lvLayers.UseCompatibleStateImageBehavior = False
        Me.lvLayers.View = System.Windows.Forms.View.Details
        '
        'colName
        '
        Me.colName.Text = "Layer"
        Me.colName.Width = 260
        '
        'frmScreen_Layer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 311)
        Me.Controls.Add(Me.lvLayers)
        Me.Controls.Add(Me.ToolStrip1)
        Me.DockAreas = CType((WeifenLuo.WinFormsUI.Docking.DockAreas.Float Or WeifenLuo.WinFormsUI.Docking.DockAreas.Document), WeifenLuo.WinFormsUI.Docking.DockAreas)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HideOnClose = True
        Me.Name = "frmScreen_Layer"
        Me.Text = "Layer"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnNewLayer As System.Windows.Forms.ToolStripButton
    Friend WithEvents lvLayers As System.Windows.Forms.ListView
    Friend WithEvents colName As System.Windows.Forms.ColumnHeader
End Class
