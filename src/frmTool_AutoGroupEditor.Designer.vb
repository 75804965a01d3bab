<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTool_AutoGroupEditor
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Me.chkAll = New System.Windows.Forms.CheckBox()
        Me.chkLeft = New System.Windows.Forms.CheckBox()
        Me.chkRight = New System.Windows.Forms.CheckBox()
        Me.chkOdd = New System.Windows.Forms.CheckBox()
        Me.chkEven = New System.Windows.Forms.CheckBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.chkOnlySelected = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'chkAll
        '
        Me.chkAll.Checked = True
        Me.chkAll.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAll.Location = New System.Drawing.Point(22, 123)
        Me.chkAll.Name = "chkAll"
        Me.chkAll.Size = New System.Drawing.Size(126, 17)
        Me.chkAll.TabIndex = 0
        Me.chkAll.Text = "All Fixtures"
        Me.chkAll.UseVisualStyleBackColor = True
        '
        'chkLeft
        '
        Me.chkLeft.Location = New System.Drawing.Point(22, 146)
        Me.chkLeft.Name = "chkLeft"
        Me.chkLeft.Size = New System.Drawing.Size(126, 17)
        Me.chkLeft.TabIndex = 0
        Me.chkLeft.Text = "Left Range"
        Me.chkLeft.UseVisualStyleBackColor = True
        '
        'chkRight
        '
        Me.chkRight.Location = New System.Drawing.Point(22, 169)
        Me.chkRight.Name = "chkRight"
        Me.chkRight.Size = New System.Drawing.Size(126, 17)
        Me.chkRight.TabIndex = 0
        Me.chkRight.Text = "Right Range"
        Me.chkRight.UseVisualStyleBackColor = True
        '
        'chkOdd
        '
        Me.chkOdd.Checked = True
        Me.chkOdd.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOdd.Location = New System.Drawing.Point(154, 146)
        Me.chkOdd.Name = "chkOdd"
        Me.chkOdd.Size = New System.Drawing.Size(106, 17)
        Me.chkOdd.TabIndex = 0
        Me.chkOdd.Text = "Odd"
        Me.chkOdd.UseVisualStyleBackColor = True
        '
        'chkEven
        '
        Me.chkEven.Checked = True
        Me.chkEven.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEven.Location = New System.Drawing.Point(154, 169)
        Me.chkEven.Name = "chkEven"
        Me.chkEven.Size = New System.Drawing.Size(106, 17)
        Me.chkEven.TabIndex = 0
        Me.chkEven.Text = "Even"
        Me.chkEven.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"Group by Position", "Group by Manufacturer", "Group By Fixture Type"})
        Me.ComboBox1.Location = New System.Drawing.Point(12, 39)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(248, 21)
        Me.ComboBox1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label1.Location = New System.Drawing.Point(12, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Grouping Type"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label2.Location = New System.Drawing.Point(12, 107)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Groups to create"
        '
        'btnOK
        '
        Me.btnOK.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnOK.Location = New System.Drawing.Point(59, 228)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "Create"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(140, 228)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'chkOnlySelected
        '
        Me.chkOnlySelected.Checked = True
        Me.chkOnlySelected.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOnlySelected.Location = New System.Drawing.Point(22, 66)
        Me.chkOnlySelected.Name = "chkOnlySelected"
        Me.chkOnlySelected.Size = New System.Drawing.Size(238, 17)
        Me.chkOnlySelected.TabIndex = 5
        Me.chkOnlySelected.Text = "Only from selected Fixtures"
        Me.chkOnlySelected.UseVisualStyleBackColor = True
        '
        'frmTool_AutoGroupEditor
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(275, 263)
        Me.Controls.Add(Me.chkOnlySelected)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.chkEven)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.chkOdd)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.chkRight)
        Me.Controls.Add(Me.chkLeft)
        Me.Controls.Add(Me.chkAll)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmTool_AutoGroupEditor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Auto Group Fixtures"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkAll As System.Windows.Forms.CheckBox
    Friend WithEvents chkLeft As System.Windows.Forms.CheckBox
    Friend WithEvents chkRight As System.Windows.Forms.CheckBox
    Friend WithEvents chkOdd As System.Windows.Forms.CheckBox
    Friend WithEvents chkEven As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents chkOnlySelected As System.Windows.Forms.CheckBox
End Class
