<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ctrPalettenView
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.cmOnTree = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddNewFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfigFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RenameFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmOnButton = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditPaletteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeletePaletteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HiraGrid1 = New Depence_2.HiraGrid()
        Me.cmOnTree.SuspendLayout()
        Me.cmOnButton.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmOnTree
        '
        Me.cmOnTree.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddNewFolderToolStripMenuItem, Me.ConfigFolderToolStripMenuItem, Me.RenameFolderToolStripMenuItem, Me.DeleteFolderToolStripMenuItem})
        Me.cmOnTree.Name = "cmOnTree"
        Me.cmOnTree.Size = New System.Drawing.Size(154, 92)
        '
        'AddNewFolderToolStripMenuItem
        '
        Me.AddNewFolderToolStripMenuItem.Name = "AddNewFolderToolStripMenuItem"
        Me.AddNewFolderToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.AddNewFolderToolStripMenuItem.Text = "New Folder"
        '
        'ConfigFolderToolStripMenuItem
        '
        Me.ConfigFolderToolStripMenuItem.Name = "ConfigFolderToolStripMenuItem"
        Me.ConfigFolderToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.ConfigFolderToolStripMenuItem.Text = "Config Folder"
        '
        'RenameFolderToolStripMenuItem
        '
        Me.RenameFolderToolStripMenuItem.Name = "RenameFolderToolStripMenuItem"
        Me.RenameFolderToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.RenameFolderToolStripMenuItem.Text = "Rename Folder"
        '
        'DeleteFolderToolStripMenuItem
        '
        Me.DeleteFolderToolStripMenuItem.Name = "DeleteFolderToolStripMenuItem"
        Me.DeleteFolderToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.DeleteFolderToolStripMenuItem.Text = "Delete Folder"
        '
        'cmOnButton
        '
        Me.cmOnButton.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditPaletteToolStripMenuItem, Me.DeletePaletteToolStripMenuItem})
        Me.cmOnButton.Name = "cmOnButton"
        Me.cmOnButton.Size = New System.Drawing.Size(147, 48)
        '
        'EditPaletteToolStripMenuItem
        '
        Me.EditPaletteToolStripMenuItem.Name = "EditPaletteToolStripMenuItem"
        Me.EditPaletteToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.EditPaletteToolStripMenuItem.Text = "Edit Palette"
        '
        'DeletePaletteToolStripMenuItem
        '
        Me.DeletePaletteToolStripMenuItem.Name = "DeletePaletteToolStripMenuItem"
        Me.DeletePaletteToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.DeletePaletteToolStripMenuItem.Text = "Delete Palette"
        '
        'HiraGrid1
        '
        Me.HiraGrid1.AllowButtonDrag = False
        Me.HiraGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HiraGrid1.Location = New System.Drawing.Point(0, 0)
        Me.HiraGrid1.Name = "HiraGrid1"
        Me.HiraGrid1.Size = New System.Drawing.Size(488, 360)
        Me.HiraGrid1.TabIndex = 0
        '
        'ctrPalettenView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.HiraGrid1)
        Me.Name = "ctrPalettenView"
        Me.Size = New System.Drawing.Size(488, 360)
        Me.cmOnTree.ResumeLayout(False)
        Me.cmOnButton.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents cmOnTree As ContextMenuStrip
    Friend WithEvents AddNewFolderToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ConfigFolderToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RenameFolderToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DeleteFolderToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents cmOnButton As ContextMenuStrip
    Friend WithEvents EditPaletteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DeletePaletteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents HiraGrid1 As HiraGrid
End Class
