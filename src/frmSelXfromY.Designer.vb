' Designer part of frmSelXfromY (the program's own dialog, missing from the sources: a working replacement).
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelXfromY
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
        Me.ilStartBy = New DControls.InputLabel()
        Me.ilSelectCount = New DControls.InputLabel()
        Me.ilNotSelectCount = New DControls.InputLabel()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ilStartBy
        '
        Me.ilStartBy.AllowChangeValueMouseUpDown = True
        Me.ilStartBy.AllowInputAfterDoubleClick = True
        Me.ilStartBy.Caption = "Start at row"
        Me.ilStartBy.DecimalPlaces = 0
        Me.ilStartBy.Increment = 1!
        Me.ilStartBy.Location = New System.Drawing.Point(12, 12)
        Me.ilStartBy.MaxValue = 10000!
        Me.ilStartBy.MinValue = 1!
        Me.ilStartBy.Name = "ilStartBy"
        Me.ilStartBy.Size = New System.Drawing.Size(85, 30)
        Me.ilStartBy.TabIndex = 0
        Me.ilStartBy.Value = 1R
        '
        'ilSelectCount
        '
        Me.ilSelectCount.AllowChangeValueMouseUpDown = True
        Me.ilSelectCount.AllowInputAfterDoubleClick = True
        Me.ilSelectCount.Caption = "Select"
        Me.ilSelectCount.DecimalPlaces = 0
        Me.ilSelectCount.Increment = 1!
        Me.ilSelectCount.Location = New System.Drawing.Point(105, 12)
        Me.ilSelectCount.MaxValue = 10000!
        Me.ilSelectCount.MinValue = 1!
        Me.ilSelectCount.Name = "ilSelectCount"
        Me.ilSelectCount.Size = New System.Drawing.Size(85, 30)
        Me.ilSelectCount.TabIndex = 1
        Me.ilSelectCount.Value = 1R
        '
        'ilNotSelectCount
        '
        Me.ilNotSelectCount.AllowChangeValueMouseUpDown = True
        Me.ilNotSelectCount.AllowInputAfterDoubleClick = True
        Me.ilNotSelectCount.Caption = "Skip"
        Me.ilNotSelectCount.DecimalPlaces = 0
        Me.ilNotSelectCount.Increment = 1!
        Me.ilNotSelectCount.Location = New System.Drawing.Point(198, 12)
        Me.ilNotSelectCount.MaxValue = 10000!
        Me.ilNotSelectCount.MinValue = 0!
        Me.ilNotSelectCount.Name = "ilNotSelectCount"
        Me.ilNotSelectCount.Size = New System.Drawing.Size(85, 30)
        Me.ilNotSelectCount.TabIndex = 2
        Me.ilNotSelectCount.Value = 1R
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(132, 75)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(213, 75)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmSelXfromY
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(300, 110)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.ilNotSelectCount)
        Me.Controls.Add(Me.ilSelectCount)
        Me.Controls.Add(Me.ilStartBy)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSelXfromY"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select X from Y"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ilStartBy As DControls.InputLabel
    Friend WithEvents ilSelectCount As DControls.InputLabel
    Friend WithEvents ilNotSelectCount As DControls.InputLabel
    Friend WithEvents btnOK As Button
    Friend WithEvents btnCancel As Button
End Class
