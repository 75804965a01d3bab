' Designer part of frmAddObjects (the program's own dialog, missing from the sources: a working replacement).
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddObjects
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.numObjects = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.InputLabel_0 = New DControls.InputLabel()
        Me.InputLabel_1 = New DControls.InputLabel()
        Me.InputLabel_2 = New DControls.InputLabel()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(108, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Number of objects:"
        '
        'numObjects
        '
        Me.numObjects.Location = New System.Drawing.Point(130, 12)
        Me.numObjects.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numObjects.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numObjects.Name = "numObjects"
        Me.numObjects.Size = New System.Drawing.Size(70, 20)
        Me.numObjects.TabIndex = 1
        Me.numObjects.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Offset:"
        '
        'InputLabel_0
        '
        Me.InputLabel_0.AllowChangeValueMouseUpDown = True
        Me.InputLabel_0.AllowInputAfterDoubleClick = True
        Me.InputLabel_0.Caption = "X"
        Me.InputLabel_0.DecimalPlaces = 2
        Me.InputLabel_0.Increment = 0.1!
        Me.InputLabel_0.Location = New System.Drawing.Point(15, 60)
        Me.InputLabel_0.MaxValue = 10000!
        Me.InputLabel_0.MinValue = -10000!
        Me.InputLabel_0.Name = "InputLabel_0"
        Me.InputLabel_0.Size = New System.Drawing.Size(80, 30)
        Me.InputLabel_0.TabIndex = 3
        Me.InputLabel_0.Value = 1R
        '
        'InputLabel_1
        '
        Me.InputLabel_1.AllowChangeValueMouseUpDown = True
        Me.InputLabel_1.AllowInputAfterDoubleClick = True
        Me.InputLabel_1.Caption = "Y"
        Me.InputLabel_1.DecimalPlaces = 2
        Me.InputLabel_1.Increment = 0.1!
        Me.InputLabel_1.Location = New System.Drawing.Point(105, 60)
        Me.InputLabel_1.MaxValue = 10000!
        Me.InputLabel_1.MinValue = -10000!
        Me.InputLabel_1.Name = "InputLabel_1"
        Me.InputLabel_1.Size = New System.Drawing.Size(80, 30)
        Me.InputLabel_1.TabIndex = 4
        Me.InputLabel_1.Value = 0R
        '
        'InputLabel_2
        '
        Me.InputLabel_2.AllowChangeValueMouseUpDown = True
        Me.InputLabel_2.AllowInputAfterDoubleClick = True
        Me.InputLabel_2.Caption = "Z"
        Me.InputLabel_2.DecimalPlaces = 2
        Me.InputLabel_2.Increment = 0.1!
        Me.InputLabel_2.Location = New System.Drawing.Point(195, 60)
        Me.InputLabel_2.MaxValue = 10000!
        Me.InputLabel_2.MinValue = -10000!
        Me.InputLabel_2.Name = "InputLabel_2"
        Me.InputLabel_2.Size = New System.Drawing.Size(80, 30)
        Me.InputLabel_2.TabIndex = 5
        Me.InputLabel_2.Value = 0R
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(15, 105)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(122, 17)
        Me.RadioButton1.TabIndex = 6
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Offset per object"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(150, 105)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(92, 17)
        Me.RadioButton2.TabIndex = 7
        Me.RadioButton2.Text = "Total length"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(132, 145)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 8
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(213, 145)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 9
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmAddObjects
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(300, 180)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.RadioButton2)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.InputLabel_2)
        Me.Controls.Add(Me.InputLabel_1)
        Me.Controls.Add(Me.InputLabel_0)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.numObjects)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddObjects"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Add Objects"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents numObjects As NumericUpDown
    Friend WithEvents Label2 As Label
    Friend WithEvents InputLabel_0 As DControls.InputLabel
    Friend WithEvents InputLabel_1 As DControls.InputLabel
    Friend WithEvents InputLabel_2 As DControls.InputLabel
    Friend WithEvents RadioButton1 As RadioButton
    Friend WithEvents RadioButton2 As RadioButton
    Friend WithEvents btnOK As Button
    Friend WithEvents btnCancel As Button
End Class
