<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class screen_FeatureLibrary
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
        Me.ButtonGroup = New DControls.SNButtonGroup()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.SuspendLayout()
        '
        'ButtonGroup
        '
        Me.ButtonGroup.Dock = System.Windows.Forms.DockStyle.Top
        Me.ButtonGroup.DrawText = True
        Me.ButtonGroup.IconSize = 16
        Me.ButtonGroup.Location = New System.Drawing.Point(0, 0)
        Me.ButtonGroup.MultiSelect = False
        Me.ButtonGroup.Name = "ButtonGroup"
        Me.ButtonGroup.SelectedIndex = 2
        Me.ButtonGroup.Size = New System.Drawing.Size(395, 35)
        Me.ButtonGroup.TabIndex = 2
        '
        'ListView1
        '
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.Location = New System.Drawing.Point(0, 35)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.ShowItemToolTips = True
        Me.ListView1.Size = New System.Drawing.Size(395, 361)
        Me.ListView1.TabIndex = 3
        Me.ListView1.UseCompatibleStateImageBehavior = False
        '
        'screen_FeatureLibrary
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(395, 396)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.ButtonGroup)
        Me.DockAreas = Global.WeifenLuo.WinFormsUI.Docking.DockAreas.Float Or Global.WeifenLuo.WinFormsUI.Docking.DockAreas.Document
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HideOnClose = True
        Me.Name = "screen_FeatureLibrary"
        Me.Text = "Available Features"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ButtonGroup As DControls.SNButtonGroup
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
End Class
