<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScreen_ToolSettings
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
        Me.lblTool = New System.Windows.Forms.Label()
        Me.pnlTool = New System.Windows.Forms.Panel()
        Me.lblNoTool = New System.Windows.Forms.Label()
        Me.pnlTool.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTool
        '
        Me.lblTool.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTool.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTool.Location = New System.Drawing.Point(0, 0)
        Me.lblTool.Name = "lblTool"
        Me.lblTool.Size = New System.Drawing.Size(300, 22)
        Me.lblTool.TabIndex = 0
        Me.lblTool.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlTool
        '
        Me.pnlTool.Controls.Add(Me.lblNoTool)
        Me.pnlTool.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTool.Location = New System.Drawing.Point(0, 22)
        Me.pnlTool.Name = "pnlTool"
        Me.pnlTool.Size = New System.Drawing.Size(300, 428)
        Me.pnlTool.TabIndex = 1
        '
        'lblNoTool
        '
        Me.lblNoTool.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblNoTool.Location = New System.Drawing.Point(0, 0)
        Me.lblNoTool.Name = "lblNoTool"
        Me.lblNoTool.Size = New System.Drawing.Size(300, 428)
        Me.lblNoTool.TabIndex = 0
        Me.lblNoTool.Text = "The current tool has no settings"
        Me.lblNoTool.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmScreen_ToolSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(300, 450)
        Me.Controls.Add(Me.pnlTool)
        Me.Controls.Add(Me.lblTool)
        Me.DockAreas = CType((WeifenLuo.WinFormsUI.Docking.DockAreas.Float Or WeifenLuo.WinFormsUI.Docking.DockAreas.Document), WeifenLuo.WinFormsUI.Docking.DockAreas)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HideOnClose = True
        Me.Name = "frmScreen_ToolSettings"
        Me.Text = "Tool Settings"
        Me.pnlTool.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblTool As System.Windows.Forms.Label
    Friend WithEvents pnlTool As System.Windows.Forms.Panel
    Friend WithEvents lblNoTool As System.Windows.Forms.Label
End Class
