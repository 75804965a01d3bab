<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScreen_Paletten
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
        Me.components = New System.ComponentModel.Container()
        Me.cmOnTree = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddNewFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FolderPropertiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.AutoPaletteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmOnButton = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditInProgrammerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MergeProgrammerValuesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ButtonSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmOnTree.SuspendLayout()
        Me.cmOnButton.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmOnTree
        '
        Me.cmOnTree.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddNewFolderToolStripMenuItem, Me.FolderPropertiesToolStripMenuItem, Me.DeleteFolderToolStripMenuItem, Me.ToolStripMenuItem2, Me.AutoPaletteToolStripMenuItem})
        Me.cmOnTree.Name = "cmOnTree"
        Me.cmOnTree.Size = New System.Drawing.Size(164, 98)
        '
        'AddNewFolderToolStripMenuItem
        '
        Me.AddNewFolderToolStripMenuItem.Name = "AddNewFolderToolStripMenuItem"
        Me.AddNewFolderToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.AddNewFolderToolStripMenuItem.Text = "New Folder"
        '
        'FolderPropertiesToolStripMenuItem
        '
        Me.FolderPropertiesToolStripMenuItem.Name = "FolderPropertiesToolStripMenuItem"
        Me.FolderPropertiesToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.FolderPropertiesToolStripMenuItem.Text = "Folder Properties"
        '
        'DeleteFolderToolStripMenuItem
        '
        Me.DeleteFolderToolStripMenuItem.Name = "DeleteFolderToolStripMenuItem"
        Me.DeleteFolderToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.DeleteFolderToolStripMenuItem.Text = "Delete Folder"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(160, 6)
        '
        'AutoPaletteToolStripMenuItem
        '
        Me.AutoPaletteToolStripMenuItem.Name = "AutoPaletteToolStripMenuItem"
        Me.AutoPaletteToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.AutoPaletteToolStripMenuItem.Text = "Auto Palette"
        '
        'cmOnButton
        '
        Me.cmOnButton.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditInProgrammerToolStripMenuItem, Me.MergeProgrammerValuesToolStripMenuItem, Me.ToolStripMenuItem3, Me.ButtonSettingsToolStripMenuItem, Me.ToolStripMenuItem1, Me.DeleteToolStripMenuItem})
        Me.cmOnButton.Name = "cmOnButton"
        Me.cmOnButton.Size = New System.Drawing.Size(215, 104)
        '
        'EditInProgrammerToolStripMenuItem
        '
        Me.EditInProgrammerToolStripMenuItem.Name = "EditInProgrammerToolStripMenuItem"
        Me.EditInProgrammerToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.EditInProgrammerToolStripMenuItem.Text = "Edit in Programmer"
        '
        'MergeProgrammerValuesToolStripMenuItem
        '
        Me.MergeProgrammerValuesToolStripMenuItem.Name = "MergeProgrammerValuesToolStripMenuItem"
        Me.MergeProgrammerValuesToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.MergeProgrammerValuesToolStripMenuItem.Text = "Merge Programmer values"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(211, 6)
        '
        'ButtonSettingsToolStripMenuItem
        '
        Me.ButtonSettingsToolStripMenuItem.Name = "ButtonSettingsToolStripMenuItem"
        Me.ButtonSettingsToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.ButtonSettingsToolStripMenuItem.Text = "Button Settings"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(211, 6)
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.DeleteToolStripMenuItem.Text = "Delete"
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(502, 306)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Palettes were moved to the Repository Window"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmScreen_Paletten
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(502, 306)
        Me.Controls.Add(Me.Label1)
        Me.DockAreas = CType((WeifenLuo.WinFormsUI.Docking.DockAreas.Float Or WeifenLuo.WinFormsUI.Docking.DockAreas.Document), WeifenLuo.WinFormsUI.Docking.DockAreas)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HideOnClose = True
        Me.Name = "frmScreen_Paletten"
        Me.Text = "Palettes"
        Me.cmOnTree.ResumeLayout(False)
        Me.cmOnButton.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents cmOnTree As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AddNewFolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteFolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmOnButton As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EditInProgrammerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MergeProgrammerValuesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AutoPaletteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FolderPropertiesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ButtonSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As Label
End Class
