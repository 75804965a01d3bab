<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FixtureSelectionTool
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CollapsePanel1 = New DControls.CollapsePanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.SnButtonGroup1 = New DControls.SNButtonGroup()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbArrangePlane = New System.Windows.Forms.ComboBox()
        Me.chkArrInvert = New System.Windows.Forms.CheckBox()
        Me.CollapsePanel2 = New DControls.CollapsePanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.SnButtonGroup2 = New DControls.SNButtonGroup()
        Me.rbSingle = New System.Windows.Forms.RadioButton()
        Me.rbBySub = New System.Windows.Forms.RadioButton()
        Me.rbByFix = New System.Windows.Forms.RadioButton()
        Me.CollapsePanel3 = New DControls.CollapsePanel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chkSymetricMirror = New System.Windows.Forms.CheckBox()
        Me.WingsBlocksPreview1 = New Depence_2.WingsBlocksPreview()
        Me.nudBlocks = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nudWings = New System.Windows.Forms.NumericUpDown()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.btnApply = New System.Windows.Forms.Button()
        Me.CollapsePanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.CollapsePanel2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.CollapsePanel3.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.nudBlocks, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudWings, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'CollapsePanel1
        '
        Me.CollapsePanel1.Collapsed = False
        Me.CollapsePanel1.Controls.Add(Me.Panel1)
        Me.CollapsePanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CollapsePanel1.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.CollapsePanel1.HeaderColorDown = System.Drawing.SystemColors.ControlDark
        Me.CollapsePanel1.HeaderColorUp = System.Drawing.SystemColors.ControlDark
        Me.CollapsePanel1.HeaderFontColor = System.Drawing.SystemColors.ControlText
        Me.CollapsePanel1.HeaderHeight = 15.0!
        Me.CollapsePanel1.HeaderText = "Selection Type"
        Me.CollapsePanel1.Location = New System.Drawing.Point(0, 0)
        Me.CollapsePanel1.Name = "CollapsePanel1"
        Me.CollapsePanel1.Size = New System.Drawing.Size(460, 115)
        Me.CollapsePanel1.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.SnButtonGroup1)
        Me.Panel1.Controls.Add(Me.rbBySub)
        Me.Panel1.Controls.Add(Me.rbSingle)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.cmbArrangePlane)
        Me.Panel1.Controls.Add(Me.rbByFix)
        Me.Panel1.Controls.Add(Me.chkArrInvert)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(460, 115)
        Me.Panel1.TabIndex = 1
        '
        'SnButtonGroup1
        '
        Me.SnButtonGroup1.AllowDrawControlBoxes = False
        Me.SnButtonGroup1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SnButtonGroup1.BackColor_GradientDown = System.Drawing.SystemColors.Control
        Me.SnButtonGroup1.BackColor_GradientUp = System.Drawing.SystemColors.ControlLight
        Me.SnButtonGroup1.ButtonAutoSize = True
        Me.SnButtonGroup1.ButtonColor_Checked = System.Drawing.SystemColors.ControlDarkDark
        Me.SnButtonGroup1.ButtonColor_GradientDown = System.Drawing.SystemColors.ControlDark
        Me.SnButtonGroup1.ButtonColor_GradientUp = System.Drawing.SystemColors.ControlLight
        Me.SnButtonGroup1.ButtonWidth = 96
        Me.SnButtonGroup1.DrawText = True
        Me.SnButtonGroup1.IconSize = 16
        Me.SnButtonGroup1.Location = New System.Drawing.Point(3, 19)
        Me.SnButtonGroup1.MultiSelect = False
        Me.SnButtonGroup1.Name = "SnButtonGroup1"
        Me.SnButtonGroup1.SelectedIndex = 2
        Me.SnButtonGroup1.Size = New System.Drawing.Size(454, 35)
        Me.SnButtonGroup1.TabIndex = 13
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(11, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 17)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "From Direction"
        '
        'cmbArrangePlane
        '
        Me.cmbArrangePlane.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbArrangePlane.FormattingEnabled = True
        Me.cmbArrangePlane.Items.AddRange(New Object() {"Top", "Front", "Side"})
        Me.cmbArrangePlane.Location = New System.Drawing.Point(101, 60)
        Me.cmbArrangePlane.Name = "cmbArrangePlane"
        Me.cmbArrangePlane.Size = New System.Drawing.Size(92, 21)
        Me.cmbArrangePlane.TabIndex = 9
        '
        'chkArrInvert
        '
        Me.chkArrInvert.AutoSize = True
        Me.chkArrInvert.BackColor = System.Drawing.SystemColors.Control
        Me.chkArrInvert.Location = New System.Drawing.Point(213, 62)
        Me.chkArrInvert.Name = "chkArrInvert"
        Me.chkArrInvert.Size = New System.Drawing.Size(55, 17)
        Me.chkArrInvert.TabIndex = 9
        Me.chkArrInvert.Text = "Invert"
        Me.chkArrInvert.UseVisualStyleBackColor = False
        '
        'CollapsePanel2
        '
        Me.CollapsePanel2.Collapsed = False
        Me.CollapsePanel2.Controls.Add(Me.Panel2)
        Me.CollapsePanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.CollapsePanel2.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.CollapsePanel2.HeaderColorDown = System.Drawing.SystemColors.ControlDark
        Me.CollapsePanel2.HeaderColorUp = System.Drawing.SystemColors.ControlDark
        Me.CollapsePanel2.HeaderFontColor = System.Drawing.SystemColors.ControlText
        Me.CollapsePanel2.HeaderHeight = 15.0!
        Me.CollapsePanel2.HeaderText = "Panorama"
        Me.CollapsePanel2.Location = New System.Drawing.Point(0, 115)
        Me.CollapsePanel2.Name = "CollapsePanel2"
        Me.CollapsePanel2.Size = New System.Drawing.Size(460, 57)
        Me.CollapsePanel2.TabIndex = 1
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.Controls.Add(Me.SnButtonGroup2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(460, 57)
        Me.Panel2.TabIndex = 1
        '
        'SnButtonGroup2
        '
        Me.SnButtonGroup2.AllowDrawControlBoxes = False
        Me.SnButtonGroup2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SnButtonGroup2.BackColor_GradientDown = System.Drawing.SystemColors.Control
        Me.SnButtonGroup2.BackColor_GradientUp = System.Drawing.SystemColors.ControlLight
        Me.SnButtonGroup2.ButtonAutoSize = True
        Me.SnButtonGroup2.ButtonColor_Checked = System.Drawing.SystemColors.ControlDarkDark
        Me.SnButtonGroup2.ButtonColor_GradientDown = System.Drawing.SystemColors.ControlDark
        Me.SnButtonGroup2.ButtonColor_GradientUp = System.Drawing.SystemColors.ControlLight
        Me.SnButtonGroup2.ButtonWidth = 96
        Me.SnButtonGroup2.DrawText = True
        Me.SnButtonGroup2.IconSize = 16
        Me.SnButtonGroup2.Location = New System.Drawing.Point(3, 17)
        Me.SnButtonGroup2.MultiSelect = False
        Me.SnButtonGroup2.Name = "SnButtonGroup2"
        Me.SnButtonGroup2.SelectedIndex = 2
        Me.SnButtonGroup2.Size = New System.Drawing.Size(454, 35)
        Me.SnButtonGroup2.TabIndex = 16
        '
        'rbSingle
        '
        Me.rbSingle.BackColor = System.Drawing.SystemColors.Control
        Me.rbSingle.Location = New System.Drawing.Point(105, 90)
        Me.rbSingle.Name = "rbSingle"
        Me.rbSingle.Size = New System.Drawing.Size(102, 17)
        Me.rbSingle.TabIndex = 6
        Me.rbSingle.Text = "by Fixture"
        Me.rbSingle.UseVisualStyleBackColor = False
        '
        'rbBySub
        '
        Me.rbBySub.BackColor = System.Drawing.SystemColors.Control
        Me.rbBySub.Location = New System.Drawing.Point(213, 90)
        Me.rbBySub.Name = "rbBySub"
        Me.rbBySub.Size = New System.Drawing.Size(121, 17)
        Me.rbBySub.TabIndex = 7
        Me.rbBySub.Text = "by SubFixture"
        Me.rbBySub.UseVisualStyleBackColor = False
        '
        'rbByFix
        '
        Me.rbByFix.BackColor = System.Drawing.SystemColors.Control
        Me.rbByFix.Checked = True
        Me.rbByFix.Location = New System.Drawing.Point(13, 90)
        Me.rbByFix.Name = "rbByFix"
        Me.rbByFix.Size = New System.Drawing.Size(106, 17)
        Me.rbByFix.TabIndex = 8
        Me.rbByFix.TabStop = True
        Me.rbByFix.Text = "by Selection"
        Me.rbByFix.UseVisualStyleBackColor = False
        '
        'CollapsePanel3
        '
        Me.CollapsePanel3.Collapsed = False
        Me.CollapsePanel3.Controls.Add(Me.Panel3)
        Me.CollapsePanel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.CollapsePanel3.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.CollapsePanel3.HeaderColorDown = System.Drawing.SystemColors.ControlDark
        Me.CollapsePanel3.HeaderColorUp = System.Drawing.SystemColors.ControlDark
        Me.CollapsePanel3.HeaderFontColor = System.Drawing.SystemColors.ControlText
        Me.CollapsePanel3.HeaderHeight = 15.0!
        Me.CollapsePanel3.HeaderText = "Wings and Blocks"
        Me.CollapsePanel3.Location = New System.Drawing.Point(0, 172)
        Me.CollapsePanel3.Name = "CollapsePanel3"
        Me.CollapsePanel3.Size = New System.Drawing.Size(460, 95)
        Me.CollapsePanel3.TabIndex = 2
        '
        'Panel3
        '
        Me.Panel3.AutoScroll = True
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.chkSymetricMirror)
        Me.Panel3.Controls.Add(Me.WingsBlocksPreview1)
        Me.Panel3.Controls.Add(Me.nudBlocks)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.nudWings)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(460, 95)
        Me.Panel3.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(10, 58)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 13)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "Example"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkSymetricMirror
        '
        Me.chkSymetricMirror.BackColor = System.Drawing.SystemColors.Control
        Me.chkSymetricMirror.Location = New System.Drawing.Point(314, 27)
        Me.chkSymetricMirror.Name = "chkSymetricMirror"
        Me.chkSymetricMirror.Size = New System.Drawing.Size(128, 17)
        Me.chkSymetricMirror.TabIndex = 15
        Me.chkSymetricMirror.Text = "Symetric Mirror"
        Me.chkSymetricMirror.UseVisualStyleBackColor = False
        '
        'WingsBlocksPreview1
        '
        Me.WingsBlocksPreview1.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.WingsBlocksPreview1.Appearance.Options.UseBackColor = True
        Me.WingsBlocksPreview1.Location = New System.Drawing.Point(78, 53)
        Me.WingsBlocksPreview1.Name = "WingsBlocksPreview1"
        Me.WingsBlocksPreview1.Size = New System.Drawing.Size(338, 26)
        Me.WingsBlocksPreview1.TabIndex = 16
        '
        'nudBlocks
        '
        Me.nudBlocks.Location = New System.Drawing.Point(213, 26)
        Me.nudBlocks.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.nudBlocks.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudBlocks.Name = "nudBlocks"
        Me.nudBlocks.Size = New System.Drawing.Size(66, 22)
        Me.nudBlocks.TabIndex = 13
        Me.nudBlocks.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudBlocks.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(24, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Wings"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(156, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 13)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Blocks"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudWings
        '
        Me.nudWings.Location = New System.Drawing.Point(78, 26)
        Me.nudWings.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.nudWings.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudWings.Name = "nudWings"
        Me.nudWings.Size = New System.Drawing.Size(66, 22)
        Me.nudWings.TabIndex = 11
        Me.nudWings.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudWings.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.btnApply)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 267)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(460, 43)
        Me.Panel4.TabIndex = 5
        '
        'btnApply
        '
        Me.btnApply.Location = New System.Drawing.Point(13, 6)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(91, 29)
        Me.btnApply.TabIndex = 2
        Me.btnApply.Text = "Apply"
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'FixtureSelectionTool
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.CollapsePanel3)
        Me.Controls.Add(Me.CollapsePanel2)
        Me.Controls.Add(Me.CollapsePanel1)
        Me.Name = "FixtureSelectionTool"
        Me.Size = New System.Drawing.Size(460, 360)
        Me.CollapsePanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.CollapsePanel2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.CollapsePanel3.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        CType(Me.nudBlocks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudWings, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CollapsePanel1 As DControls.CollapsePanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents CollapsePanel2 As DControls.CollapsePanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents CollapsePanel3 As DControls.CollapsePanel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents rbSingle As System.Windows.Forms.RadioButton
    Friend WithEvents rbBySub As System.Windows.Forms.RadioButton
    Friend WithEvents rbByFix As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbArrangePlane As System.Windows.Forms.ComboBox
    Friend WithEvents chkArrInvert As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nudWings As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudBlocks As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkSymetricMirror As System.Windows.Forms.CheckBox
    Friend WithEvents WingsBlocksPreview1 As WingsBlocksPreview
    Friend WithEvents SnButtonGroup1 As DControls.SNButtonGroup
    Friend WithEvents SnButtonGroup2 As DControls.SNButtonGroup
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label


End Class
