<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScreen_ObjectSettings
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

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

    'Dockog-Designer wird vom Formular- oder Komponenten-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmScreen_ObjectSettings))
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PBRMaterialToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WaterShaderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cContainer = New System.Windows.Forms.Panel()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PBRMaterialToolStripMenuItem, Me.WaterShaderToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(145, 48)
        '
        'PBRMaterialToolStripMenuItem
        '
        Me.PBRMaterialToolStripMenuItem.Name = "PBRMaterialToolStripMenuItem"
        Me.PBRMaterialToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.PBRMaterialToolStripMenuItem.Text = "PBR Material"
        '
        'WaterShaderToolStripMenuItem
        '
        Me.WaterShaderToolStripMenuItem.Name = "WaterShaderToolStripMenuItem"
        Me.WaterShaderToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.WaterShaderToolStripMenuItem.Text = "Water Shader"
        '
        'cContainer
        '
        Me.cContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cContainer.Location = New System.Drawing.Point(0, 0)
        Me.cContainer.Name = "cContainer"
        Me.cContainer.Size = New System.Drawing.Size(404, 424)
        Me.cContainer.TabIndex = 2
        '
        'frmScreen_ObjectSettings
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(404, 424)
        Me.Controls.Add(Me.cContainer)
        Me.DockAreas = CType((WeifenLuo.WinFormsUI.Docking.DockAreas.Float Or WeifenLuo.WinFormsUI.Docking.DockAreas.Document), WeifenLuo.WinFormsUI.Docking.DockAreas)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HideOnClose = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmScreen_ObjectSettings"
        Me.Text = "Settings"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents PBRMaterialToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents WaterShaderToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents cContainer As Panel
End Class
