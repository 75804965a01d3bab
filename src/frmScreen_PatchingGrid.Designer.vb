<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScreen_PatchingGrid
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblChannel = New System.Windows.Forms.Label()
        Me.nudUniverse = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PatchingGrid = New Depence_2.DMXPatchingGrid()
        Me.Panel1.SuspendLayout()
        CType(Me.nudUniverse, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblChannel)
        Me.Panel1.Controls.Add(Me.nudUniverse)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(600, 28)
        Me.Panel1.TabIndex = 0
        '
        'lblChannel
        '
        Me.lblChannel.Location = New System.Drawing.Point(150, 6)
        Me.lblChannel.Name = "lblChannel"
        Me.lblChannel.Size = New System.Drawing.Size(100, 16)
        Me.lblChannel.TabIndex = 2
        '
        'nudUniverse
        '
        Me.nudUniverse.Location = New System.Drawing.Point(70, 4)
        Me.nudUniverse.Maximum = New Decimal(New Integer() {256, 0, 0, 0})
        Me.nudUniverse.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudUniverse.Name = "nudUniverse"
        Me.nudUniverse.Size = New System.Drawing.Size(60, 20)
        Me.nudUniverse.TabIndex = 1
        Me.nudUniverse.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Universe"
        '
        'PatchingGrid
        '
        Me.PatchingGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PatchingGrid.Location = New System.Drawing.Point(0, 28)
        Me.PatchingGrid.Name = "PatchingGrid"
        Me.PatchingGrid.Size = New System.Drawing.Size(600, 372)
        Me.PatchingGrid.TabIndex = 1
        '
        'frmScreen_PatchingGrid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 400)
        Me.Controls.Add(Me.PatchingGrid)
        Me.Controls.Add(Me.Panel1)
        Me.DockAreas = CType((WeifenLuo.WinFormsUI.Docking.DockAreas.Float Or WeifenLuo.WinFormsUI.Docking.DockAreas.Document), WeifenLuo.WinFormsUI.Docking.DockAreas)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HideOnClose = True
        Me.Name = "frmScreen_PatchingGrid"
        Me.Text = "Patching Grid"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.nudUniverse, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblChannel As System.Windows.Forms.Label
    Friend WithEvents nudUniverse As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PatchingGrid As Depence_2.DMXPatchingGrid
End Class
