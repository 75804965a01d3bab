<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgConfigVirtualMaster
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
        Me.PanelbaseSettings = New System.Windows.Forms.Panel()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.rbStaticValue = New System.Windows.Forms.RadioButton()
        Me.rbMinimizer = New System.Windows.Forms.RadioButton()
        Me.rbMaximizer = New System.Windows.Forms.RadioButton()
        Me.rbProportional = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PanelbaseSettings.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelbaseSettings
        '
        Me.PanelbaseSettings.Controls.Add(Me.NumericUpDown1)
        Me.PanelbaseSettings.Controls.Add(Me.rbStaticValue)
        Me.PanelbaseSettings.Controls.Add(Me.rbMinimizer)
        Me.PanelbaseSettings.Controls.Add(Me.rbMaximizer)
        Me.PanelbaseSettings.Controls.Add(Me.rbProportional)
        Me.PanelbaseSettings.Controls.Add(Me.Label3)
        Me.PanelbaseSettings.Controls.Add(Me.Label2)
        Me.PanelbaseSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelbaseSettings.Location = New System.Drawing.Point(0, 0)
        Me.PanelbaseSettings.Name = "PanelbaseSettings"
        Me.PanelbaseSettings.Size = New System.Drawing.Size(233, 214)
        Me.PanelbaseSettings.TabIndex = 4
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(111, 160)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(57, 20)
        Me.NumericUpDown1.TabIndex = 5
        Me.NumericUpDown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown1.Value = New Decimal(New Integer() {255, 0, 0, 0})
        '
        'rbStaticValue
        '
        Me.rbStaticValue.Location = New System.Drawing.Point(57, 121)
        Me.rbStaticValue.Name = "rbStaticValue"
        Me.rbStaticValue.Size = New System.Drawing.Size(111, 17)
        Me.rbStaticValue.TabIndex = 4
        Me.rbStaticValue.Text = "Static value"
        Me.rbStaticValue.UseVisualStyleBackColor = True
        '
        'rbMinimizer
        '
        Me.rbMinimizer.Location = New System.Drawing.Point(57, 98)
        Me.rbMinimizer.Name = "rbMinimizer"
        Me.rbMinimizer.Size = New System.Drawing.Size(111, 17)
        Me.rbMinimizer.TabIndex = 4
        Me.rbMinimizer.Text = "Minimizer"
        Me.rbMinimizer.UseVisualStyleBackColor = True
        '
        'rbMaximizer
        '
        Me.rbMaximizer.Location = New System.Drawing.Point(57, 75)
        Me.rbMaximizer.Name = "rbMaximizer"
        Me.rbMaximizer.Size = New System.Drawing.Size(111, 17)
        Me.rbMaximizer.TabIndex = 4
        Me.rbMaximizer.Text = "Maximizer"
        Me.rbMaximizer.UseVisualStyleBackColor = True
        '
        'rbProportional
        '
        Me.rbProportional.Checked = True
        Me.rbProportional.Location = New System.Drawing.Point(57, 52)
        Me.rbProportional.Name = "rbProportional"
        Me.rbProportional.Size = New System.Drawing.Size(111, 17)
        Me.rbProportional.TabIndex = 4
        Me.rbProportional.TabStop = True
        Me.rbProportional.Text = "Proportional"
        Me.rbProportional.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label3.Location = New System.Drawing.Point(15, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(206, 23)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Virtual Master"
        '
        'Label2
        '
        Me.Label2.Enabled = False
        Me.Label2.Location = New System.Drawing.Point(173, 163)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(36, 17)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "DMX"
        '
        'dlgConfigVirtualMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(233, 214)
        Me.Controls.Add(Me.PanelbaseSettings)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgConfigVirtualMaster"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Virtual Master"
        Me.PanelbaseSettings.ResumeLayout(False)
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PanelbaseSettings As Panel
    Friend WithEvents rbStaticValue As RadioButton
    Friend WithEvents rbMinimizer As RadioButton
    Friend WithEvents rbMaximizer As RadioButton
    Friend WithEvents rbProportional As RadioButton
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents NumericUpDown1 As NumericUpDown
End Class
