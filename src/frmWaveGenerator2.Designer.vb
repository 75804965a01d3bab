<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWaveGenerator2
    Inherits System.Windows.Forms.Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWaveGenerator2))
        Me.btnClose = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.WaveEditor = New Depence_2.ctrWaveEditor()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.SinusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CosinusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RectangleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SawUpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SawDownToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SawToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnFlipHorizontal = New System.Windows.Forms.ToolStripButton()
        Me.btnFlipVertical = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ckIsSpline = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.GroupBox4.SuspendLayout()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(405, 413)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 20)
        Me.btnClose.TabIndex = 0
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.NumericUpDown2)
        Me.GroupBox4.Controls.Add(Me.NumericUpDown1)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 353)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(856, 50)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Points"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(187, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(125, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "translate to     Out DMX"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(44, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Angle"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.Enabled = False
        Me.NumericUpDown2.Location = New System.Drawing.Point(318, 19)
        Me.NumericUpDown2.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.Size = New System.Drawing.Size(71, 20)
        Me.NumericUpDown2.TabIndex = 5
        Me.NumericUpDown2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Enabled = False
        Me.NumericUpDown1.Location = New System.Drawing.Point(107, 19)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(71, 20)
        Me.NumericUpDown1.TabIndex = 6
        Me.NumericUpDown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'WaveEditor
        '
        Me.WaveEditor.Location = New System.Drawing.Point(12, 37)
        Me.WaveEditor.Name = "WaveEditor"
        Me.WaveEditor.Size = New System.Drawing.Size(856, 300)
        Me.WaveEditor.TabIndex = 2
        Me.WaveEditor.Tag = "XC"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripDropDownButton1, Me.ToolStripSeparator1, Me.btnFlipHorizontal, Me.btnFlipVertical, Me.ToolStripSeparator2, Me.ckIsSpline, Me.ToolStripSeparator3})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(879, 25)
        Me.ToolStrip1.TabIndex = 3
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SinusToolStripMenuItem, Me.CosinusToolStripMenuItem, Me.RectangleToolStripMenuItem, Me.SawUpToolStripMenuItem, Me.SawDownToolStripMenuItem, Me.SawToolStripMenuItem})
        Me.ToolStripDropDownButton1.Image = CType(resources.GetObject("ToolStripDropDownButton1.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(73, 22)
        Me.ToolStripDropDownButton1.Text = "Templates"
        '
        'SinusToolStripMenuItem
        '
        Me.SinusToolStripMenuItem.Name = "SinusToolStripMenuItem"
        Me.SinusToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SinusToolStripMenuItem.Text = "Sinus"
        '
        'CosinusToolStripMenuItem
        '
        Me.CosinusToolStripMenuItem.Name = "CosinusToolStripMenuItem"
        Me.CosinusToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.CosinusToolStripMenuItem.Text = "Cosinus"
        '
        'RectangleToolStripMenuItem
        '
        Me.RectangleToolStripMenuItem.Name = "RectangleToolStripMenuItem"
        Me.RectangleToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.RectangleToolStripMenuItem.Text = "Rectangle"
        '
        'SawUpToolStripMenuItem
        '
        Me.SawUpToolStripMenuItem.Name = "SawUpToolStripMenuItem"
        Me.SawUpToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SawUpToolStripMenuItem.Text = "Saw up"
        '
        'SawDownToolStripMenuItem
        '
        Me.SawDownToolStripMenuItem.Name = "SawDownToolStripMenuItem"
        Me.SawDownToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SawDownToolStripMenuItem.Text = "Saw down"
        '
        'SawToolStripMenuItem
        '
        Me.SawToolStripMenuItem.Name = "SawToolStripMenuItem"
        Me.SawToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SawToolStripMenuItem.Text = "Saw"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'btnFlipHorizontal
        '
        Me.btnFlipHorizontal.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnFlipHorizontal.Image = Global.Depence_2.My.Resources.Resources.Mirror_H_32
        Me.btnFlipHorizontal.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFlipHorizontal.Name = "btnFlipHorizontal"
        Me.btnFlipHorizontal.Size = New System.Drawing.Size(23, 22)
        Me.btnFlipHorizontal.Text = "Flip Horizontal"
        '
        'btnFlipVertical
        '
        Me.btnFlipVertical.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnFlipVertical.Image = Global.Depence_2.My.Resources.Resources.Mirror_V_32
        Me.btnFlipVertical.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFlipVertical.Name = "btnFlipVertical"
        Me.btnFlipVertical.Size = New System.Drawing.Size(23, 22)
        Me.btnFlipVertical.Text = "Flip Vertical"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ckIsSpline
        '
        Me.ckIsSpline.CheckOnClick = True
        Me.ckIsSpline.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ckIsSpline.Image = Global.Depence_2.My.Resources.Resources.Spline1
        Me.ckIsSpline.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ckIsSpline.Name = "ckIsSpline"
        Me.ckIsSpline.Size = New System.Drawing.Size(23, 22)
        Me.ckIsSpline.Text = "Is Spline"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'frmWaveGenerator2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(879, 442)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.WaveEditor)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmWaveGenerator2"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Wave Editor"
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents WaveEditor As ctrWaveEditor
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents SinusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CosinusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RectangleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SawUpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SawDownToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SawToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnFlipHorizontal As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnFlipVertical As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ckIsSpline As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
End Class
