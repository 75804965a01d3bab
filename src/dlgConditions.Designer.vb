<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgConditions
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbConditions = New System.Windows.Forms.ListBox()
        Me.btnAddCondition = New System.Windows.Forms.Button()
        Me.btnRemoveCondition = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lbRanges = New System.Windows.Forms.ListBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nudMinimum = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nudMaximum = New System.Windows.Forms.NumericUpDown()
        Me.btnAddRange = New System.Windows.Forms.Button()
        Me.btnRemoveRange = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        CType(Me.nudMinimum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMaximum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Conditions:"
        '
        Me.lbConditions.FormattingEnabled = True
        Me.lbConditions.Location = New System.Drawing.Point(12, 28)
        Me.lbConditions.Name = "lbConditions"
        Me.lbConditions.Size = New System.Drawing.Size(160, 160)
        Me.lbConditions.TabIndex = 0
        '
        Me.btnAddCondition.Location = New System.Drawing.Point(12, 196)
        Me.btnAddCondition.Name = "btnAddCondition"
        Me.btnAddCondition.Size = New System.Drawing.Size(75, 23)
        Me.btnAddCondition.TabIndex = 1
        Me.btnAddCondition.Text = "Add"
        Me.btnAddCondition.UseVisualStyleBackColor = True
        '
        Me.btnRemoveCondition.Location = New System.Drawing.Point(97, 196)
        Me.btnRemoveCondition.Name = "btnRemoveCondition"
        Me.btnRemoveCondition.Size = New System.Drawing.Size(75, 23)
        Me.btnRemoveCondition.TabIndex = 2
        Me.btnRemoveCondition.Text = "Remove"
        Me.btnRemoveCondition.UseVisualStyleBackColor = True
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(190, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Ranges:"
        '
        Me.lbRanges.FormattingEnabled = True
        Me.lbRanges.Location = New System.Drawing.Point(190, 28)
        Me.lbRanges.Name = "lbRanges"
        Me.lbRanges.Size = New System.Drawing.Size(160, 108)
        Me.lbRanges.TabIndex = 3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(190, 147)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "From:"
        '
        Me.nudMinimum.DecimalPlaces = 3
        Me.nudMinimum.Location = New System.Drawing.Point(230, 145)
        Me.nudMinimum.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudMinimum.Name = "nudMinimum"
        Me.nudMinimum.Size = New System.Drawing.Size(120, 20)
        Me.nudMinimum.TabIndex = 4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(190, 173)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "To:"
        '
        Me.nudMaximum.DecimalPlaces = 3
        Me.nudMaximum.Location = New System.Drawing.Point(230, 171)
        Me.nudMaximum.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudMaximum.Name = "nudMaximum"
        Me.nudMaximum.Size = New System.Drawing.Size(120, 20)
        Me.nudMaximum.TabIndex = 5
        '
        Me.btnAddRange.Location = New System.Drawing.Point(190, 196)
        Me.btnAddRange.Name = "btnAddRange"
        Me.btnAddRange.Size = New System.Drawing.Size(75, 23)
        Me.btnAddRange.TabIndex = 6
        Me.btnAddRange.Text = "Add"
        Me.btnAddRange.UseVisualStyleBackColor = True
        '
        Me.btnRemoveRange.Location = New System.Drawing.Point(275, 196)
        Me.btnRemoveRange.Name = "btnRemoveRange"
        Me.btnRemoveRange.Size = New System.Drawing.Size(75, 23)
        Me.btnRemoveRange.TabIndex = 7
        Me.btnRemoveRange.Text = "Remove"
        Me.btnRemoveRange.UseVisualStyleBackColor = True
        '
        Me.btnClose.Location = New System.Drawing.Point(275, 236)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 8
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'dlgConditions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(362, 271)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lbConditions)
        Me.Controls.Add(Me.btnAddCondition)
        Me.Controls.Add(Me.btnRemoveCondition)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lbRanges)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.nudMinimum)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.nudMaximum)
        Me.Controls.Add(Me.btnAddRange)
        Me.Controls.Add(Me.btnRemoveRange)
        Me.Controls.Add(Me.btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgConditions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Conditions"
        CType(Me.nudMinimum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMaximum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbConditions As System.Windows.Forms.ListBox
    Friend WithEvents btnAddCondition As System.Windows.Forms.Button
    Friend WithEvents btnRemoveCondition As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbRanges As System.Windows.Forms.ListBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudMinimum As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nudMaximum As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnAddRange As System.Windows.Forms.Button
    Friend WithEvents btnRemoveRange As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
