<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctrSet_DMXSourceSettings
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtShortName = New System.Windows.Forms.TextBox()
        Me.rb1 = New System.Windows.Forms.RadioButton()
        Me.rb2 = New System.Windows.Forms.RadioButton()
        Me.NB1 = New DControls.SnNumericBox()
        Me.NB2 = New DControls.SnNumericBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.SimpleLine1 = New DControls.SimpleLine()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.SimpleLine2 = New DControls.SimpleLine()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nudSubFix = New DControls.SnNumericBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PG1 = New DevExpress.XtraVerticalGrid.PropertyGridControl()
        Me.Panel3 = New System.Windows.Forms.Panel()
        CType(Me.NB1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NB2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSubFix, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PG1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(11, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Name"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(108, 24)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(128, 20)
        Me.txtName.TabIndex = 1
        Me.txtName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(11, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 20)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Short Name"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtShortName
        '
        Me.txtShortName.Location = New System.Drawing.Point(108, 50)
        Me.txtShortName.Name = "txtShortName"
        Me.txtShortName.Size = New System.Drawing.Size(63, 20)
        Me.txtShortName.TabIndex = 1
        Me.txtShortName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'rb1
        '
        Me.rb1.Appearance = System.Windows.Forms.Appearance.Button
        Me.rb1.Checked = True
        Me.rb1.Location = New System.Drawing.Point(108, 156)
        Me.rb1.Name = "rb1"
        Me.rb1.Size = New System.Drawing.Size(47, 24)
        Me.rb1.TabIndex = 2
        Me.rb1.TabStop = True
        Me.rb1.Text = "8 Bit"
        Me.rb1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rb1.UseVisualStyleBackColor = True
        '
        'rb2
        '
        Me.rb2.Appearance = System.Windows.Forms.Appearance.Button
        Me.rb2.Location = New System.Drawing.Point(161, 156)
        Me.rb2.Name = "rb2"
        Me.rb2.Size = New System.Drawing.Size(47, 24)
        Me.rb2.TabIndex = 2
        Me.rb2.Text = "16 Bit"
        Me.rb2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rb2.UseVisualStyleBackColor = True
        '
        'NB1
        '
        Me.NB1.Location = New System.Drawing.Point(108, 186)
        Me.NB1.Maximum = New Decimal(New Integer() {512, 0, 0, 0})
        Me.NB1.MoveIncrement = 0.1!
        Me.NB1.Name = "NB1"
        Me.NB1.Size = New System.Drawing.Size(47, 20)
        Me.NB1.TabIndex = 4
        Me.NB1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NB1.Unit = DControls.SnNumericBox.Units.Integer
        Me.NB1.Value = 0R
        '
        'NB2
        '
        Me.NB2.Location = New System.Drawing.Point(161, 186)
        Me.NB2.Maximum = New Decimal(New Integer() {512, 0, 0, 0})
        Me.NB2.MoveIncrement = 0.1!
        Me.NB2.Name = "NB2"
        Me.NB2.Size = New System.Drawing.Size(47, 20)
        Me.NB2.TabIndex = 4
        Me.NB2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NB2.Unit = DControls.SnNumericBox.Units.Integer
        Me.NB2.Value = 0R
        Me.NB2.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 131)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(73, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Channel Type"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(11, 186)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(86, 20)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Channel"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SimpleLine1
        '
        Me.SimpleLine1.BackColor = System.Drawing.Color.Transparent
        Me.SimpleLine1.FadeAmount = 0!
        Me.SimpleLine1.FadeIn = False
        Me.SimpleLine1.FadeOut = False
        Me.SimpleLine1.LineColor = System.Drawing.SystemColors.Highlight
        Me.SimpleLine1.Location = New System.Drawing.Point(98, 129)
        Me.SimpleLine1.Name = "SimpleLine1"
        Me.SimpleLine1.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SimpleLine1.Shadow = True
        Me.SimpleLine1.ShadowColor = System.Drawing.SystemColors.InactiveBorder
        Me.SimpleLine1.ShadowOffsetX = 1.0!
        Me.SimpleLine1.ShadowOffsetY = 1.0!
        Me.SimpleLine1.Size = New System.Drawing.Size(138, 17)
        Me.SimpleLine1.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(45, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Settings"
        '
        'SimpleLine2
        '
        Me.SimpleLine2.BackColor = System.Drawing.Color.Transparent
        Me.SimpleLine2.FadeAmount = 0!
        Me.SimpleLine2.FadeIn = False
        Me.SimpleLine2.FadeOut = False
        Me.SimpleLine2.LineColor = System.Drawing.SystemColors.Highlight
        Me.SimpleLine2.Location = New System.Drawing.Point(54, 7)
        Me.SimpleLine2.Name = "SimpleLine2"
        Me.SimpleLine2.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SimpleLine2.Shadow = True
        Me.SimpleLine2.ShadowColor = System.Drawing.SystemColors.InactiveBorder
        Me.SimpleLine2.ShadowOffsetX = 1.0!
        Me.SimpleLine2.ShadowOffsetY = 1.0!
        Me.SimpleLine2.Size = New System.Drawing.Size(182, 17)
        Me.SimpleLine2.TabIndex = 6
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(11, 156)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(86, 24)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Slot Type"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(11, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 20)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Sub Fixture ID"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudSubFix
        '
        Me.nudSubFix.Location = New System.Drawing.Point(108, 76)
        Me.nudSubFix.Maximum = New Decimal(New Integer() {512, 0, 0, 0})
        Me.nudSubFix.MoveIncrement = 0.1!
        Me.nudSubFix.Name = "nudSubFix"
        Me.nudSubFix.Size = New System.Drawing.Size(63, 20)
        Me.nudSubFix.TabIndex = 7
        Me.nudSubFix.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudSubFix.Unit = DControls.SnNumericBox.Units.Integer
        Me.nudSubFix.Value = 0R
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(108, 102)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox1.TabIndex = 9
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(11, 102)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(86, 20)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Parameter"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.ComboBox1)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txtName)
        Me.Panel1.Controls.Add(Me.nudSubFix)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.SimpleLine2)
        Me.Panel1.Controls.Add(Me.txtShortName)
        Me.Panel1.Controls.Add(Me.SimpleLine1)
        Me.Panel1.Controls.Add(Me.rb1)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.rb2)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.NB1)
        Me.Panel1.Controls.Add(Me.NB2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(273, 223)
        Me.Panel1.TabIndex = 10
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.PG1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 223)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(273, 446)
        Me.Panel2.TabIndex = 11
        '
        'PG1
        '
        Me.PG1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PG1.Location = New System.Drawing.Point(0, 0)
        Me.PG1.Name = "PG1"
        Me.PG1.Size = New System.Drawing.Size(273, 446)
        Me.PG1.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.AutoScroll = True
        Me.Panel3.Controls.Add(Me.Panel2)
        Me.Panel3.Controls.Add(Me.Panel1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(290, 383)
        Me.Panel3.TabIndex = 12
        '
        'ctrSet_DMXSourceSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.Controls.Add(Me.Panel3)
        Me.Name = "ctrSet_DMXSourceSettings"
        Me.Size = New System.Drawing.Size(290, 383)
        CType(Me.NB1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NB2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSubFix, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.PG1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtShortName As System.Windows.Forms.TextBox
    Friend WithEvents rb1 As System.Windows.Forms.RadioButton
    Friend WithEvents rb2 As System.Windows.Forms.RadioButton
    Friend WithEvents NB1 As DControls.SnNumericBox
    Friend WithEvents NB2 As DControls.SnNumericBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents SimpleLine1 As DControls.SimpleLine
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents SimpleLine2 As DControls.SimpleLine
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudSubFix As DControls.SnNumericBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents PG1 As DevExpress.XtraVerticalGrid.PropertyGridControl

End Class
