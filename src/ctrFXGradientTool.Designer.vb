<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ctrFXGradientTool
    Inherits System.Windows.Forms.UserControl

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnClearSettings = New System.Windows.Forms.ToolStripButton()
        Me.btnOpenSettings = New System.Windows.Forms.ToolStripButton()
        Me.btnSaveSettings = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnFXEdit = New System.Windows.Forms.ToolStripButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ColorView = New ctrGradientEffectView()
        Me.lblPhase = New System.Windows.Forms.Label()
        Me.pfSpeed = New DControls.ProgressFader()
        Me.pfOffset = New DControls.ProgressFader()
        Me.pfCutRight = New DControls.ProgressFader()
        Me.pfCutLeft = New DControls.ProgressFader()
        Me.pfPhase = New DControls.ProgressFader()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nudCountEffect = New DControls.InputLabel()
        Me.lblCutLeft = New System.Windows.Forms.Label()
        Me.lblCutRight = New System.Windows.Forms.Label()
        Me.lblOffset = New System.Windows.Forms.Label()
        Me.lblSpeed = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnClearSettings, Me.btnOpenSettings, Me.btnSaveSettings, Me.ToolStripSeparator1, Me.btnFXEdit})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(295, 25)
        Me.ToolStrip1.TabIndex = 14
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnClearSettings
        '
        Me.btnClearSettings.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnClearSettings.Image = Global.Depence_2.My.Resources.Resources.NewAsset_16px
        Me.btnClearSettings.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnClearSettings.Name = "btnClearSettings"
        Me.btnClearSettings.Size = New System.Drawing.Size(23, 22)
        Me.btnClearSettings.Text = "Create new Effect"
        '
        'btnOpenSettings
        '
        Me.btnOpenSettings.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnOpenSettings.Image = Global.Depence_2.My.Resources.Resources.OpenAsset_16px
        Me.btnOpenSettings.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnOpenSettings.Name = "btnOpenSettings"
        Me.btnOpenSettings.Size = New System.Drawing.Size(23, 22)
        Me.btnOpenSettings.Text = "Load Effect from Library"
        '
        'btnSaveSettings
        '
        Me.btnSaveSettings.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSaveSettings.Image = Global.Depence_2.My.Resources.Resources.Save_16px
        Me.btnSaveSettings.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSaveSettings.Name = "btnSaveSettings"
        Me.btnSaveSettings.Size = New System.Drawing.Size(23, 22)
        Me.btnSaveSettings.Text = "Save Effect to Library"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'btnFXEdit
        '
        Me.btnFXEdit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnFXEdit.Image = Global.Depence_2.My.Resources.Resources.FXType
        Me.btnFXEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFXEdit.Name = "btnFXEdit"
        Me.btnFXEdit.Size = New System.Drawing.Size(23, 22)
        Me.btnFXEdit.Text = "Edit Effect"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ColorView)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 25)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.Panel1.Size = New System.Drawing.Size(295, 50)
        Me.Panel1.TabIndex = 15
        '
        'ColorView
        '
        Me.ColorView.BackColor = System.Drawing.Color.Black
        Me.ColorView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ColorView.Location = New System.Drawing.Point(3, 1)
        Me.ColorView.Name = "ColorView"
        Me.ColorView.Size = New System.Drawing.Size(289, 48)
        Me.ColorView.TabIndex = 2
        '
        'lblPhase
        '
        Me.lblPhase.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPhase.Font = New System.Drawing.Font("Source Sans Pro", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhase.Location = New System.Drawing.Point(4, 27)
        Me.lblPhase.Name = "lblPhase"
        Me.lblPhase.Size = New System.Drawing.Size(47, 23)
        Me.lblPhase.TabIndex = 17
        Me.lblPhase.Text = "100"
        Me.lblPhase.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pfSpeed
        '
        Me.pfSpeed.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pfSpeed.BackColor = System.Drawing.Color.Transparent
        Me.pfSpeed.Caption = ""
        Me.pfSpeed.DrawShadow = True
        Me.pfSpeed.DrawText = True
        Me.pfSpeed.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.pfSpeed.Location = New System.Drawing.Point(4, 118)
        Me.pfSpeed.MaxValue = 1.0!
        Me.pfSpeed.MinValue = 0!
        Me.pfSpeed.Mode = DControls.FaderMode.fmPercent
        Me.pfSpeed.Name = "pfSpeed"
        Me.pfSpeed.RelativeChangeLeftMouse = True
        Me.pfSpeed.RelativeChanging = True
        Me.pfSpeed.Size = New System.Drawing.Size(155, 23)
        Me.pfSpeed.TabIndex = 10
        Me.pfSpeed.Value = 0.0!
        Me.pfSpeed.ValueText = "%"
        '
        'pfOffset
        '
        Me.pfOffset.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pfOffset.BackColor = System.Drawing.Color.Transparent
        Me.pfOffset.Caption = ""
        Me.pfOffset.DrawShadow = True
        Me.pfOffset.DrawText = True
        Me.pfOffset.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.pfOffset.Location = New System.Drawing.Point(4, 95)
        Me.pfOffset.MaxValue = 1.0!
        Me.pfOffset.MinValue = 0!
        Me.pfOffset.Mode = DControls.FaderMode.fmPercent
        Me.pfOffset.Name = "pfOffset"
        Me.pfOffset.RelativeChangeLeftMouse = True
        Me.pfOffset.RelativeChanging = True
        Me.pfOffset.Size = New System.Drawing.Size(155, 23)
        Me.pfOffset.TabIndex = 10
        Me.pfOffset.Value = 0.0!
        Me.pfOffset.ValueText = "%"
        '
        'pfCutRight
        '
        Me.pfCutRight.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pfCutRight.BackColor = System.Drawing.Color.Transparent
        Me.pfCutRight.Caption = ""
        Me.pfCutRight.DrawShadow = True
        Me.pfCutRight.DrawText = True
        Me.pfCutRight.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.pfCutRight.Location = New System.Drawing.Point(4, 72)
        Me.pfCutRight.MaxValue = 1.0!
        Me.pfCutRight.MinValue = 0!
        Me.pfCutRight.Mode = DControls.FaderMode.fmPercent
        Me.pfCutRight.Name = "pfCutRight"
        Me.pfCutRight.RelativeChangeLeftMouse = True
        Me.pfCutRight.RelativeChanging = True
        Me.pfCutRight.Size = New System.Drawing.Size(155, 23)
        Me.pfCutRight.TabIndex = 10
        Me.pfCutRight.Value = 0.0!
        Me.pfCutRight.ValueText = "%"
        '
        'pfCutLeft
        '
        Me.pfCutLeft.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pfCutLeft.BackColor = System.Drawing.Color.Transparent
        Me.pfCutLeft.Caption = ""
        Me.pfCutLeft.DrawShadow = True
        Me.pfCutLeft.DrawText = True
        Me.pfCutLeft.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.pfCutLeft.Location = New System.Drawing.Point(4, 49)
        Me.pfCutLeft.MaxValue = 1.0!
        Me.pfCutLeft.MinValue = 0!
        Me.pfCutLeft.Mode = DControls.FaderMode.fmPercent
        Me.pfCutLeft.Name = "pfCutLeft"
        Me.pfCutLeft.RelativeChangeLeftMouse = True
        Me.pfCutLeft.RelativeChanging = True
        Me.pfCutLeft.Size = New System.Drawing.Size(155, 23)
        Me.pfCutLeft.TabIndex = 10
        Me.pfCutLeft.Value = 0.0!
        Me.pfCutLeft.ValueText = "%"
        '
        'pfPhase
        '
        Me.pfPhase.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pfPhase.BackColor = System.Drawing.Color.Transparent
        Me.pfPhase.Caption = ""
        Me.pfPhase.DrawShadow = True
        Me.pfPhase.DrawText = True
        Me.pfPhase.HighlightColor = System.Drawing.SystemColors.Highlight
        Me.pfPhase.Location = New System.Drawing.Point(4, 26)
        Me.pfPhase.MaxValue = 1.0!
        Me.pfPhase.MinValue = 0!
        Me.pfPhase.Mode = DControls.FaderMode.fmPercent
        Me.pfPhase.Name = "pfPhase"
        Me.pfPhase.RelativeChangeLeftMouse = True
        Me.pfPhase.RelativeChanging = True
        Me.pfPhase.Size = New System.Drawing.Size(155, 23)
        Me.pfPhase.TabIndex = 10
        Me.pfPhase.Value = 0.0!
        Me.pfPhase.ValueText = "%"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(4, 118)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(77, 23)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Speed"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(4, 95)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(77, 23)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Offset"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(4, 72)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(77, 23)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Cut Right"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(4, 49)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 23)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Cut Left"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(4, 26)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 23)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Phase"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(4, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 23)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Repeats"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudCountEffect
        '
        Me.nudCountEffect.AllowChangeValueMouseUpDown = True
        Me.nudCountEffect.AllowInputAfterDoubleClick = True
        Me.nudCountEffect.Caption = ""
        Me.nudCountEffect.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.nudCountEffect.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.nudCountEffect.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.nudCountEffect.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.nudCountEffect.DecimalPlaces = 0
        Me.nudCountEffect.Default_Unit_Imperial = """"
        Me.nudCountEffect.Default_Unit_Metric = "cm"
        Me.nudCountEffect.HideCaption = False
        Me.nudCountEffect.Increment = 1.0!
        Me.nudCountEffect.IncrementLarge = 10.0!
        Me.nudCountEffect.Indeterminate = False
        Me.nudCountEffect.InternalSize = Globals.InternalSize.Normal
        Me.nudCountEffect.Location = New System.Drawing.Point(4, 9)
        Me.nudCountEffect.MaxValue = 100.0!
        Me.nudCountEffect.MinValue = 1.0!
        Me.nudCountEffect.Name = "nudCountEffect"
        Me.nudCountEffect.ShowValueOnDisable = True
        Me.nudCountEffect.Size = New System.Drawing.Size(55, 17)
        Me.nudCountEffect.TabIndex = 14
        Me.nudCountEffect.UnderlineValue = True
        Me.nudCountEffect.UnitText = ""
        Me.nudCountEffect.UseMeasurement = False
        Me.nudCountEffect.UserDrawText = False
        Me.nudCountEffect.UserText = ""
        Me.nudCountEffect.Value = 1.0R
        Me.nudCountEffect.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudCountEffect.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.nudCountEffect.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudCountEffect.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.nudCountEffect.ValueOffset = 0.0!
        Me.nudCountEffect.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'lblCutLeft
        '
        Me.lblCutLeft.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCutLeft.Font = New System.Drawing.Font("Source Sans Pro", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCutLeft.Location = New System.Drawing.Point(4, 50)
        Me.lblCutLeft.Name = "lblCutLeft"
        Me.lblCutLeft.Size = New System.Drawing.Size(47, 23)
        Me.lblCutLeft.TabIndex = 17
        Me.lblCutLeft.Text = "100"
        Me.lblCutLeft.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCutRight
        '
        Me.lblCutRight.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCutRight.Font = New System.Drawing.Font("Source Sans Pro", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCutRight.Location = New System.Drawing.Point(4, 73)
        Me.lblCutRight.Name = "lblCutRight"
        Me.lblCutRight.Size = New System.Drawing.Size(47, 23)
        Me.lblCutRight.TabIndex = 17
        Me.lblCutRight.Text = "100"
        Me.lblCutRight.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOffset
        '
        Me.lblOffset.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblOffset.Font = New System.Drawing.Font("Source Sans Pro", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOffset.Location = New System.Drawing.Point(4, 96)
        Me.lblOffset.Name = "lblOffset"
        Me.lblOffset.Size = New System.Drawing.Size(47, 23)
        Me.lblOffset.TabIndex = 17
        Me.lblOffset.Text = "100"
        Me.lblOffset.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSpeed
        '
        Me.lblSpeed.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSpeed.Font = New System.Drawing.Font("Source Sans Pro", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpeed.Location = New System.Drawing.Point(4, 119)
        Me.lblSpeed.Name = "lblSpeed"
        Me.lblSpeed.Size = New System.Drawing.Size(47, 23)
        Me.lblSpeed.TabIndex = 17
        Me.lblSpeed.Text = "100 bpm"
        Me.lblSpeed.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.Controls.Add(Me.Panel5)
        Me.Panel2.Controls.Add(Me.Panel4)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 75)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(295, 183)
        Me.Panel2.TabIndex = 17
        '
        'Panel5
        '
        Me.Panel5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel5.Controls.Add(Me.lblPhase)
        Me.Panel5.Controls.Add(Me.lblCutLeft)
        Me.Panel5.Controls.Add(Me.lblSpeed)
        Me.Panel5.Controls.Add(Me.lblCutRight)
        Me.Panel5.Controls.Add(Me.lblOffset)
        Me.Panel5.Location = New System.Drawing.Point(238, 3)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(54, 154)
        Me.Panel5.TabIndex = 17
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.Controls.Add(Me.nudCountEffect)
        Me.Panel4.Controls.Add(Me.pfSpeed)
        Me.Panel4.Controls.Add(Me.pfPhase)
        Me.Panel4.Controls.Add(Me.pfOffset)
        Me.Panel4.Controls.Add(Me.pfCutLeft)
        Me.Panel4.Controls.Add(Me.pfCutRight)
        Me.Panel4.Location = New System.Drawing.Point(75, 3)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(162, 154)
        Me.Panel4.TabIndex = 17
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Location = New System.Drawing.Point(3, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(71, 154)
        Me.Panel3.TabIndex = 17
        '
        'ctrFXGradientTool
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "ctrFXGradientTool"
        Me.Size = New System.Drawing.Size(295, 258)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents btnClearSettings As ToolStripButton
    Friend WithEvents btnOpenSettings As ToolStripButton
    Friend WithEvents btnSaveSettings As ToolStripButton
    Friend WithEvents Panel1 As Panel
    Friend WithEvents pfPhase As DControls.ProgressFader
    Friend WithEvents pfCutLeft As DControls.ProgressFader
    Friend WithEvents pfCutRight As DControls.ProgressFader
    Friend WithEvents pfOffset As DControls.ProgressFader
    Friend WithEvents pfSpeed As DControls.ProgressFader
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents ColorView As ctrGradientEffectView
    Friend WithEvents Label1 As Label
    Friend WithEvents nudCountEffect As DControls.InputLabel
    Friend WithEvents lblPhase As Label
    Friend WithEvents lblCutLeft As Label
    Friend WithEvents lblCutRight As Label
    Friend WithEvents lblOffset As Label
    Friend WithEvents lblSpeed As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents btnFXEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
End Class
