<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctrWheel
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddSlotToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RemoveSelectedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.MoveForwardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MoveBackwardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.ChangeToPrismToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditPrismFacettesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.FillWithColorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddSlotToolStripMenuItem, Me.RemoveSelectedToolStripMenuItem, Me.ToolStripMenuItem1, Me.MoveForwardToolStripMenuItem, Me.MoveBackwardToolStripMenuItem, Me.ToolStripMenuItem2, Me.ChangeToPrismToolStripMenuItem, Me.EditPrismFacettesToolStripMenuItem, Me.ToolStripMenuItem3, Me.FillWithColorToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(183, 198)
        '
        'AddSlotToolStripMenuItem
        '
        Me.AddSlotToolStripMenuItem.Name = "AddSlotToolStripMenuItem"
        Me.AddSlotToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.AddSlotToolStripMenuItem.Text = "Add Slots..."
        '
        'RemoveSelectedToolStripMenuItem
        '
        Me.RemoveSelectedToolStripMenuItem.Name = "RemoveSelectedToolStripMenuItem"
        Me.RemoveSelectedToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.RemoveSelectedToolStripMenuItem.Text = "Remove selected"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(179, 6)
        '
        'MoveForwardToolStripMenuItem
        '
        Me.MoveForwardToolStripMenuItem.Name = "MoveForwardToolStripMenuItem"
        Me.MoveForwardToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.MoveForwardToolStripMenuItem.Text = "Move forward"
        '
        'MoveBackwardToolStripMenuItem
        '
        Me.MoveBackwardToolStripMenuItem.Name = "MoveBackwardToolStripMenuItem"
        Me.MoveBackwardToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.MoveBackwardToolStripMenuItem.Text = "Move backward"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(179, 6)
        '
        'ChangeToPrismToolStripMenuItem
        '
        Me.ChangeToPrismToolStripMenuItem.Name = "ChangeToPrismToolStripMenuItem"
        Me.ChangeToPrismToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.ChangeToPrismToolStripMenuItem.Text = "Change to Prism"
        '
        'EditPrismFacettesToolStripMenuItem
        '
        Me.EditPrismFacettesToolStripMenuItem.Name = "EditPrismFacettesToolStripMenuItem"
        Me.EditPrismFacettesToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.EditPrismFacettesToolStripMenuItem.Text = "Edit Prism Facettes..."
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(179, 6)
        '
        'FillWithColorToolStripMenuItem
        '
        Me.FillWithColorToolStripMenuItem.Name = "FillWithColorToolStripMenuItem"
        Me.FillWithColorToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.FillWithColorToolStripMenuItem.Text = "Fill with Color.."
        '
        'ctrWheel
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Name = "ctrWheel"
        Me.Size = New System.Drawing.Size(206, 185)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AddSlotToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveSelectedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MoveForwardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MoveBackwardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ChangeToPrismToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditPrismFacettesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FillWithColorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
