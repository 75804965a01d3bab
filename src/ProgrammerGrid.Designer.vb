<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProgrammerGrid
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
        Me.components = New System.ComponentModel.Container()
        Me.pDraw = New System.Windows.Forms.PictureBox()
        Me.VScrollBar1 = New System.Windows.Forms.VScrollBar()
        Me.HScrollBar1 = New System.Windows.Forms.HScrollBar()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.cmOnCell = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SelectToStoreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReleaseSelectedCellsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ClearSelectedCellsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearSelectedValueTypeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toScrollToVisible = New System.Windows.Forms.Timer(Me.components)
        Me.SetValueToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        CType(Me.pDraw, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.cmOnCell.SuspendLayout()
        Me.SuspendLayout()
        '
        'pDraw
        '
        Me.pDraw.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pDraw.Location = New System.Drawing.Point(3, 3)
        Me.pDraw.Name = "pDraw"
        Me.pDraw.Size = New System.Drawing.Size(370, 458)
        Me.pDraw.TabIndex = 0
        Me.pDraw.TabStop = False
        '
        'VScrollBar1
        '
        Me.VScrollBar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VScrollBar1.Location = New System.Drawing.Point(376, 0)
        Me.VScrollBar1.Name = "VScrollBar1"
        Me.VScrollBar1.Size = New System.Drawing.Size(20, 464)
        Me.VScrollBar1.TabIndex = 1
        '
        'HScrollBar1
        '
        Me.HScrollBar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HScrollBar1.Location = New System.Drawing.Point(0, 464)
        Me.HScrollBar1.Name = "HScrollBar1"
        Me.HScrollBar1.Size = New System.Drawing.Size(376, 20)
        Me.HScrollBar1.TabIndex = 2
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.VScrollBar1, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.pDraw, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.HScrollBar1, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(396, 484)
        Me.TableLayoutPanel1.TabIndex = 3
        '
        'Timer1
        '
        '
        'cmOnCell
        '
        Me.cmOnCell.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SetValueToolStripMenuItem, Me.ToolStripMenuItem2, Me.SelectToStoreToolStripMenuItem, Me.ReleaseSelectedCellsToolStripMenuItem, Me.ToolStripMenuItem1, Me.ClearSelectedCellsToolStripMenuItem, Me.ClearSelectedValueTypeToolStripMenuItem})
        Me.cmOnCell.Name = "cmOnCell"
        Me.cmOnCell.Size = New System.Drawing.Size(229, 148)
        '
        'SelectToStoreToolStripMenuItem
        '
        Me.SelectToStoreToolStripMenuItem.Name = "SelectToStoreToolStripMenuItem"
        Me.SelectToStoreToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.SelectToStoreToolStripMenuItem.Text = "Mark to Save"
        '
        'ReleaseSelectedCellsToolStripMenuItem
        '
        Me.ReleaseSelectedCellsToolStripMenuItem.Name = "ReleaseSelectedCellsToolStripMenuItem"
        Me.ReleaseSelectedCellsToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.ReleaseSelectedCellsToolStripMenuItem.Text = "Unmark to Save"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(225, 6)
        '
        'ClearSelectedCellsToolStripMenuItem
        '
        Me.ClearSelectedCellsToolStripMenuItem.Name = "ClearSelectedCellsToolStripMenuItem"
        Me.ClearSelectedCellsToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.ClearSelectedCellsToolStripMenuItem.Text = "Clear selected Cells"
        '
        'ClearSelectedValueTypeToolStripMenuItem
        '
        Me.ClearSelectedValueTypeToolStripMenuItem.Name = "ClearSelectedValueTypeToolStripMenuItem"
        Me.ClearSelectedValueTypeToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.ClearSelectedValueTypeToolStripMenuItem.Text = "Clear only current Value-Type"
        '
        'toScrollToVisible
        '
        Me.toScrollToVisible.Interval = 1
        '
        'SetValueToolStripMenuItem
        '
        Me.SetValueToolStripMenuItem.Name = "SetValueToolStripMenuItem"
        Me.SetValueToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.SetValueToolStripMenuItem.Text = "Set value"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(225, 6)
        '
        'ProgrammerGrid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "ProgrammerGrid"
        Me.Size = New System.Drawing.Size(396, 484)
        CType(Me.pDraw, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.cmOnCell.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pDraw As System.Windows.Forms.PictureBox
    Friend WithEvents VScrollBar1 As System.Windows.Forms.VScrollBar
    Friend WithEvents HScrollBar1 As System.Windows.Forms.HScrollBar
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents cmOnCell As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ReleaseSelectedCellsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearSelectedCellsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ClearSelectedValueTypeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectToStoreToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toScrollToVisible As Timer
    Friend WithEvents SetValueToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As ToolStripSeparator
End Class
