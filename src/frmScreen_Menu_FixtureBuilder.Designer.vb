<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScreen_Menu_FixtureBuilder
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
        Me.btnMoveTool = New System.Windows.Forms.ToolStripButton()
        Me.btnRotateTool = New System.Windows.Forms.ToolStripButton()
        Me.btnScaleTool = New System.Windows.Forms.ToolStripButton()
        Me.btnHotTrackTool = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnMoveTool, Me.btnRotateTool, Me.btnScaleTool, Me.btnHotTrackTool})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(90, 400)
        Me.ToolStrip1.TabIndex = 0
        '
        'btnMoveTool
        '
        Me.btnMoveTool.Image = Global.Depence_2.My.Resources.ToolGraphics.MoveMode_24px
        Me.btnMoveTool.Name = "btnMoveTool"
        Me.btnMoveTool.Tag = "0"
        Me.btnMoveTool.Text = "Move"
        Me.btnMoveTool.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnMoveTool.ToolTipText = "Move selected Objects in all directions."
        '
        'btnRotateTool
        '
        Me.btnRotateTool.Image = Global.Depence_2.My.Resources.ToolGraphics.Rotate_24px
        Me.btnRotateTool.Name = "btnRotateTool"
        Me.btnRotateTool.Tag = "1"
        Me.btnRotateTool.Text = "Rotate"
        Me.btnRotateTool.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnRotateTool.ToolTipText = "Rotate selected Objects around its center."
        '
        'btnScaleTool
        '
        Me.btnScaleTool.Image = Global.Depence_2.My.Resources.ToolGraphics.Scale_24px
        Me.btnScaleTool.Name = "btnScaleTool"
        Me.btnScaleTool.Tag = "2"
        Me.btnScaleTool.Text = "Scale"
        Me.btnScaleTool.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnScaleTool.ToolTipText = "Free scale selected objects."
        '
        'btnHotTrackTool
        '
        Me.btnHotTrackTool.Image = Global.Depence_2.My.Resources.ToolGraphics.Depence_2_Icons_2_HotTrack
        Me.btnHotTrackTool.Name = "btnHotTrackTool"
        Me.btnHotTrackTool.Tag = "11"
        Me.btnHotTrackTool.Text = "Hot Track"
        Me.btnHotTrackTool.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnHotTrackTool.ToolTipText = "Focus all selected Moving-Fixtures to the picked position"
        '
        'frmScreen_Menu_FixtureBuilder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(90, 400)
        Me.Controls.Add(Me.ToolStrip1)
        Me.DockAreas = CType((WeifenLuo.WinFormsUI.Docking.DockAreas.Float Or WeifenLuo.WinFormsUI.Docking.DockAreas.Document), WeifenLuo.WinFormsUI.Docking.DockAreas)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmScreen_Menu_FixtureBuilder"
        Me.Text = "Fixture Builder Menu"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnMoveTool As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnRotateTool As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnScaleTool As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnHotTrackTool As System.Windows.Forms.ToolStripButton
End Class
