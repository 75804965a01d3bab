<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditSingleAssetEntry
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
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbType = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cbState = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtCarallon = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtTags = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.nudPriority = New System.Windows.Forms.NumericUpDown()
        Me.cbDetailed3DModel = New System.Windows.Forms.CheckBox()
        Me.cbCorrectPhotometrics = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtInfo = New System.Windows.Forms.TextBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        CType(Me.nudPriority, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Name:"
        '
        Me.txtName.Location = New System.Drawing.Point(110, 12)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(300, 20)
        Me.txtName.TabIndex = 0
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Type:"
        '
        Me.cbType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbType.Location = New System.Drawing.Point(110, 38)
        Me.cbType.Name = "cbType"
        Me.cbType.Size = New System.Drawing.Size(300, 20)
        Me.cbType.TabIndex = 1
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Edit State:"
        '
        Me.cbState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbState.Location = New System.Drawing.Point(110, 64)
        Me.cbState.Name = "cbState"
        Me.cbState.Size = New System.Drawing.Size(300, 20)
        Me.cbState.TabIndex = 2
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 93)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Carallon ID:"
        '
        Me.txtCarallon.Location = New System.Drawing.Point(110, 90)
        Me.txtCarallon.Name = "txtCarallon"
        Me.txtCarallon.Size = New System.Drawing.Size(300, 20)
        Me.txtCarallon.TabIndex = 3
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 119)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Tags:"
        '
        Me.txtTags.Location = New System.Drawing.Point(110, 116)
        Me.txtTags.Name = "txtTags"
        Me.txtTags.Size = New System.Drawing.Size(300, 20)
        Me.txtTags.TabIndex = 4
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 145)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Priority:"
        '
        Me.nudPriority.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nudPriority.Location = New System.Drawing.Point(110, 142)
        Me.nudPriority.Name = "nudPriority"
        Me.nudPriority.Size = New System.Drawing.Size(80, 20)
        Me.nudPriority.TabIndex = 5
        '
        Me.cbDetailed3DModel.AutoSize = True
        Me.cbDetailed3DModel.Location = New System.Drawing.Point(110, 168)
        Me.cbDetailed3DModel.Name = "cbDetailed3DModel"
        Me.cbDetailed3DModel.TabIndex = 6
        Me.cbDetailed3DModel.Text = "Detailed 3D model"
        Me.cbDetailed3DModel.UseVisualStyleBackColor = True
        '
        Me.cbCorrectPhotometrics.AutoSize = True
        Me.cbCorrectPhotometrics.Location = New System.Drawing.Point(110, 192)
        Me.cbCorrectPhotometrics.Name = "cbCorrectPhotometrics"
        Me.cbCorrectPhotometrics.TabIndex = 7
        Me.cbCorrectPhotometrics.Text = "Correct photometrics"
        Me.cbCorrectPhotometrics.UseVisualStyleBackColor = True
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 219)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Information:"
        '
        Me.txtInfo.Location = New System.Drawing.Point(110, 216)
        Me.txtInfo.Multiline = True
        Me.txtInfo.Name = "txtInfo"
        Me.txtInfo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtInfo.Size = New System.Drawing.Size(300, 80)
        Me.txtInfo.TabIndex = 8
        '
        Me.btnOK.Location = New System.Drawing.Point(254, 306)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 9
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(335, 306)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 10
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmEditSingleAssetEntry
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(422, 341)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cbType)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cbState)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtCarallon)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtTags)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.nudPriority)
        Me.Controls.Add(Me.cbDetailed3DModel)
        Me.Controls.Add(Me.cbCorrectPhotometrics)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtInfo)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEditSingleAssetEntry"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Edit Asset"
        CType(Me.nudPriority, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbType As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbState As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtCarallon As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtTags As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents nudPriority As System.Windows.Forms.NumericUpDown
    Friend WithEvents cbDetailed3DModel As System.Windows.Forms.CheckBox
    Friend WithEvents cbCorrectPhotometrics As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtInfo As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
