<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class screen_DMXSettings
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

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
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.tvSources = New System.Windows.Forms.TreeView()
        Me.DMXSourceSettings = New Depence_2.ctrSet_DMXSourceSettings()
        Me.FeatureSettings = New Depence_2.ctrSet_FeatureSettings()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.tvSources)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.FeatureSettings)
        Me.SplitContainer1.Panel2.Controls.Add(Me.DMXSourceSettings)
        Me.SplitContainer1.Size = New System.Drawing.Size(680, 630)
        Me.SplitContainer1.SplitterDistance = 220
        Me.SplitContainer1.TabIndex = 0
        '
        'tvSources
        '
        Me.tvSources.AllowDrop = True
        Me.tvSources.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvSources.HideSelection = False
        Me.tvSources.Location = New System.Drawing.Point(0, 0)
        Me.tvSources.Name = "tvSources"
        Me.tvSources.Size = New System.Drawing.Size(220, 630)
        Me.tvSources.TabIndex = 0
        '
        'DMXSourceSettings
        '
        Me.DMXSourceSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DMXSourceSettings.Location = New System.Drawing.Point(0, 0)
        Me.DMXSourceSettings.Name = "DMXSourceSettings"
        Me.DMXSourceSettings.Size = New System.Drawing.Size(456, 630)
        Me.DMXSourceSettings.TabIndex = 0
        Me.DMXSourceSettings.Visible = False
        '
        'FeatureSettings
        '
        Me.FeatureSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FeatureSettings.Location = New System.Drawing.Point(0, 0)
        Me.FeatureSettings.Name = "FeatureSettings"
        Me.FeatureSettings.Size = New System.Drawing.Size(456, 630)
        Me.FeatureSettings.TabIndex = 1
        Me.FeatureSettings.Visible = False
        '
        'screen_DMXSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(680, 630)
        Me.Controls.Add(Me.SplitContainer1)
        Me.DockAreas = CType((WeifenLuo.WinFormsUI.Docking.DockAreas.Float Or WeifenLuo.WinFormsUI.Docking.DockAreas.Document), WeifenLuo.WinFormsUI.Docking.DockAreas)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HideOnClose = True
        Me.Name = "screen_DMXSettings"
        Me.Text = "DMX Settings"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents tvSources As System.Windows.Forms.TreeView
    Friend WithEvents DMXSourceSettings As Depence_2.ctrSet_DMXSourceSettings
    Friend WithEvents FeatureSettings As Depence_2.ctrSet_FeatureSettings
End Class
