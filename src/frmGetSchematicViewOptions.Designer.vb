<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGetSchematicViewOptions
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
        Dim LinedTabSelectorItem1 As DControls.LinedTabSelectorItem = New DControls.LinedTabSelectorItem()
        Dim LinedTabSelectorItem2 As DControls.LinedTabSelectorItem = New DControls.LinedTabSelectorItem()
        Dim LinedTabSelectorItem3 As DControls.LinedTabSelectorItem = New DControls.LinedTabSelectorItem()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.chkInvertInLine = New System.Windows.Forms.CheckBox()
        Me.InputLabel1 = New DControls.InputLabel()
        Me.RadioButton8 = New System.Windows.Forms.RadioButton()
        Me.RadioButton7 = New System.Windows.Forms.RadioButton()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.chkInvertY = New System.Windows.Forms.CheckBox()
        Me.chkInvertX = New System.Windows.Forms.CheckBox()
        Me.ilNumInLine = New DControls.InputLabel()
        Me.ilDistance = New DControls.InputLabel()
        Me.RadioButton9 = New System.Windows.Forms.RadioButton()
        Me.RadioButton10 = New System.Windows.Forms.RadioButton()
        Me.LinedTabSelector1 = New DControls.LinedTabSelector()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(6, 35)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(241, 131)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.RadioButton6)
        Me.TabPage1.Controls.Add(Me.RadioButton5)
        Me.TabPage1.Controls.Add(Me.RadioButton4)
        Me.TabPage1.Controls.Add(Me.RadioButton3)
        Me.TabPage1.Controls.Add(Me.RadioButton2)
        Me.TabPage1.Controls.Add(Me.RadioButton1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(233, 105)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Location = New System.Drawing.Point(159, 55)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(50, 17)
        Me.RadioButton6.TabIndex = 0
        Me.RadioButton6.Text = "Right"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Location = New System.Drawing.Point(90, 55)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(50, 17)
        Me.RadioButton5.TabIndex = 0
        Me.RadioButton5.Text = "Back"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(17, 55)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(56, 17)
        Me.RadioButton4.TabIndex = 0
        Me.RadioButton4.Text = "Botton"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(159, 18)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(43, 17)
        Me.RadioButton3.TabIndex = 0
        Me.RadioButton3.Text = "Left"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(90, 18)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(49, 17)
        Me.RadioButton2.TabIndex = 0
        Me.RadioButton2.Text = "Front"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(17, 18)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(44, 17)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Top"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.chkInvertInLine)
        Me.TabPage2.Controls.Add(Me.InputLabel1)
        Me.TabPage2.Controls.Add(Me.RadioButton8)
        Me.TabPage2.Controls.Add(Me.RadioButton7)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(233, 105)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'chkInvertInLine
        '
        Me.chkInvertInLine.AutoSize = True
        Me.chkInvertInLine.Location = New System.Drawing.Point(117, 17)
        Me.chkInvertInLine.Name = "chkInvertInLine"
        Me.chkInvertInLine.Size = New System.Drawing.Size(65, 17)
        Me.chkInvertInLine.TabIndex = 6
        Me.chkInvertInLine.Text = "Inverted"
        Me.chkInvertInLine.UseVisualStyleBackColor = True
        '
        'InputLabel1
        '
        Me.InputLabel1.AllowChangeValueMouseUpDown = True
        Me.InputLabel1.AllowInputAfterDoubleClick = True
        Me.InputLabel1.Caption = "distance"
        Me.InputLabel1.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.InputLabel1.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.InputLabel1.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.InputLabel1.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.InputLabel1.DecimalPlaces = 0
        Me.InputLabel1.Default_Unit_Imperial = """"
        Me.InputLabel1.Default_Unit_Metric = "cm"
        Me.InputLabel1.HideCaption = False
        Me.InputLabel1.Increment = 1!
        Me.InputLabel1.IncrementLarge = 10!
        Me.InputLabel1.Indeterminate = False
        Me.InputLabel1.InternalSize = Globals.InternalSize.Small
        Me.InputLabel1.Location = New System.Drawing.Point(44, 73)
        Me.InputLabel1.MaxValue = 1000!
        Me.InputLabel1.MinValue = 0!
        Me.InputLabel1.Name = "InputLabel1"
        Me.InputLabel1.ShowValueOnDisable = True
        Me.InputLabel1.Size = New System.Drawing.Size(112, 16)
        Me.InputLabel1.TabIndex = 3
        Me.InputLabel1.UnderlineValue = True
        Me.InputLabel1.UnitText = "cm"
        Me.InputLabel1.UseMeasurement = False
        Me.InputLabel1.UserDrawText = False
        Me.InputLabel1.UserText = ""
        Me.InputLabel1.Value = 50.0R
        Me.InputLabel1.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.InputLabel1.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.InputLabel1.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputLabel1.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.InputLabel1.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'RadioButton8
        '
        Me.RadioButton8.AutoSize = True
        Me.RadioButton8.Location = New System.Drawing.Point(23, 39)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Size = New System.Drawing.Size(60, 17)
        Me.RadioButton8.TabIndex = 2
        Me.RadioButton8.Text = "Vertical"
        Me.RadioButton8.UseVisualStyleBackColor = True
        '
        'RadioButton7
        '
        Me.RadioButton7.AutoSize = True
        Me.RadioButton7.Checked = True
        Me.RadioButton7.Location = New System.Drawing.Point(23, 16)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(72, 17)
        Me.RadioButton7.TabIndex = 1
        Me.RadioButton7.TabStop = True
        Me.RadioButton7.Text = "Horizontal"
        Me.RadioButton7.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.chkInvertY)
        Me.TabPage3.Controls.Add(Me.chkInvertX)
        Me.TabPage3.Controls.Add(Me.ilNumInLine)
        Me.TabPage3.Controls.Add(Me.ilDistance)
        Me.TabPage3.Controls.Add(Me.RadioButton9)
        Me.TabPage3.Controls.Add(Me.RadioButton10)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(233, 105)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'chkInvertY
        '
        Me.chkInvertY.AutoSize = True
        Me.chkInvertY.Location = New System.Drawing.Point(117, 40)
        Me.chkInvertY.Name = "chkInvertY"
        Me.chkInvertY.Size = New System.Drawing.Size(65, 17)
        Me.chkInvertY.TabIndex = 5
        Me.chkInvertY.Text = "Inverted"
        Me.chkInvertY.UseVisualStyleBackColor = True
        '
        'chkInvertX
        '
        Me.chkInvertX.AutoSize = True
        Me.chkInvertX.Location = New System.Drawing.Point(117, 17)
        Me.chkInvertX.Name = "chkInvertX"
        Me.chkInvertX.Size = New System.Drawing.Size(65, 17)
        Me.chkInvertX.TabIndex = 5
        Me.chkInvertX.Text = "Inverted"
        Me.chkInvertX.UseVisualStyleBackColor = True
        '
        'ilNumInLine
        '
        Me.ilNumInLine.AllowChangeValueMouseUpDown = True
        Me.ilNumInLine.AllowInputAfterDoubleClick = True
        Me.ilNumInLine.Caption = "number in line"
        Me.ilNumInLine.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.ilNumInLine.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.ilNumInLine.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.ilNumInLine.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.ilNumInLine.DecimalPlaces = 0
        Me.ilNumInLine.Default_Unit_Imperial = ""
        Me.ilNumInLine.Default_Unit_Metric = ""
        Me.ilNumInLine.HideCaption = False
        Me.ilNumInLine.Increment = 1!
        Me.ilNumInLine.IncrementLarge = 10!
        Me.ilNumInLine.Indeterminate = False
        Me.ilNumInLine.InternalSize = Globals.InternalSize.Small
        Me.ilNumInLine.Location = New System.Drawing.Point(18, 65)
        Me.ilNumInLine.MaxValue = 999!
        Me.ilNumInLine.MinValue = 1!
        Me.ilNumInLine.Name = "ilNumInLine"
        Me.ilNumInLine.ShowValueOnDisable = True
        Me.ilNumInLine.Size = New System.Drawing.Size(138, 16)
        Me.ilNumInLine.TabIndex = 4
        Me.ilNumInLine.UnderlineValue = True
        Me.ilNumInLine.UnitText = "pcs"
        Me.ilNumInLine.UseMeasurement = False
        Me.ilNumInLine.UserDrawText = False
        Me.ilNumInLine.UserText = ""
        Me.ilNumInLine.Value = 5.0R
        Me.ilNumInLine.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.ilNumInLine.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.ilNumInLine.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ilNumInLine.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.ilNumInLine.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'ilDistance
        '
        Me.ilDistance.AllowChangeValueMouseUpDown = True
        Me.ilDistance.AllowInputAfterDoubleClick = True
        Me.ilDistance.Caption = "distance"
        Me.ilDistance.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.ilDistance.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.ilDistance.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.ilDistance.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.ilDistance.DecimalPlaces = 0
        Me.ilDistance.Default_Unit_Imperial = """"
        Me.ilDistance.Default_Unit_Metric = "cm"
        Me.ilDistance.HideCaption = False
        Me.ilDistance.Increment = 1!
        Me.ilDistance.IncrementLarge = 10!
        Me.ilDistance.Indeterminate = False
        Me.ilDistance.InternalSize = Globals.InternalSize.Small
        Me.ilDistance.Location = New System.Drawing.Point(44, 83)
        Me.ilDistance.MaxValue = 1000!
        Me.ilDistance.MinValue = 0!
        Me.ilDistance.Name = "ilDistance"
        Me.ilDistance.ShowValueOnDisable = True
        Me.ilDistance.Size = New System.Drawing.Size(112, 16)
        Me.ilDistance.TabIndex = 4
        Me.ilDistance.UnderlineValue = True
        Me.ilDistance.UnitText = "cm"
        Me.ilDistance.UseMeasurement = False
        Me.ilDistance.UserDrawText = False
        Me.ilDistance.UserText = ""
        Me.ilDistance.Value = 50.0R
        Me.ilDistance.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.ilDistance.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.ilDistance.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ilDistance.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.ilDistance.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'RadioButton9
        '
        Me.RadioButton9.AutoSize = True
        Me.RadioButton9.Location = New System.Drawing.Point(23, 39)
        Me.RadioButton9.Name = "RadioButton9"
        Me.RadioButton9.Size = New System.Drawing.Size(60, 17)
        Me.RadioButton9.TabIndex = 1
        Me.RadioButton9.Text = "Vertical"
        Me.RadioButton9.UseVisualStyleBackColor = True
        '
        'RadioButton10
        '
        Me.RadioButton10.AutoSize = True
        Me.RadioButton10.Checked = True
        Me.RadioButton10.Location = New System.Drawing.Point(23, 16)
        Me.RadioButton10.Name = "RadioButton10"
        Me.RadioButton10.Size = New System.Drawing.Size(72, 17)
        Me.RadioButton10.TabIndex = 2
        Me.RadioButton10.TabStop = True
        Me.RadioButton10.Text = "Horizontal"
        Me.RadioButton10.UseVisualStyleBackColor = True
        '
        'LinedTabSelector1
        '
        Me.LinedTabSelector1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinedTabSelector1.AnimateIndicator = True
        Me.LinedTabSelector1.ItemPadding = 20
        LinedTabSelectorItem1.Text = "3D Position"
        LinedTabSelectorItem1.Visible = True
        LinedTabSelectorItem2.Text = "Line"
        LinedTabSelectorItem2.Visible = True
        LinedTabSelectorItem3.Text = "Matrix"
        LinedTabSelectorItem3.Visible = True
        Me.LinedTabSelector1.Items.Add(LinedTabSelectorItem1)
        Me.LinedTabSelector1.Items.Add(LinedTabSelectorItem2)
        Me.LinedTabSelector1.Items.Add(LinedTabSelectorItem3)
        Me.LinedTabSelector1.Location = New System.Drawing.Point(8, 3)
        Me.LinedTabSelector1.Name = "LinedTabSelector1"
        Me.LinedTabSelector1.SelectedIndex = 0
        Me.LinedTabSelector1.Size = New System.Drawing.Size(233, 30)
        Me.LinedTabSelector1.TabIndex = 4
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(46, 172)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(127, 172)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmGetSchematicViewOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(251, 202)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.LinedTabSelector1)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmGetSchematicViewOptions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Schematic arrangement"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents LinedTabSelector1 As DControls.LinedTabSelector
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents InputLabel1 As DControls.InputLabel
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents ilDistance As DControls.InputLabel
    Friend WithEvents RadioButton9 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton10 As System.Windows.Forms.RadioButton
    Friend WithEvents ilNumInLine As DControls.InputLabel
    Friend WithEvents chkInvertInLine As System.Windows.Forms.CheckBox
    Friend WithEvents chkInvertX As System.Windows.Forms.CheckBox
    Friend WithEvents chkInvertY As System.Windows.Forms.CheckBox
End Class
