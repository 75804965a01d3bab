<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BasicObjectsControl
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lbObjectType = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ExportObjectSettingsToXMLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportObjectSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SnPropertyGrid1 = New SNPropertyGrid()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lbObjectType)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(393, 32)
        Me.Panel1.TabIndex = 7
        '
        'lbObjectType
        '
        Me.lbObjectType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbObjectType.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbObjectType.Location = New System.Drawing.Point(32, 4)
        Me.lbObjectType.Name = "lbObjectType"
        Me.lbObjectType.Size = New System.Drawing.Size(344, 23)
        Me.lbObjectType.TabIndex = 1
        Me.lbObjectType.Text = "Selected Object (Type) [0]"
        Me.lbObjectType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = Global.Depence_2.My.Resources.Resources.Atmosphere
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.PictureBox1.Location = New System.Drawing.Point(9, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportObjectSettingsToXMLToolStripMenuItem, Me.ImportObjectSettingsToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(241, 48)
        '
        'ExportObjectSettingsToXMLToolStripMenuItem
        '
        Me.ExportObjectSettingsToXMLToolStripMenuItem.Name = "ExportObjectSettingsToXMLToolStripMenuItem"
        Me.ExportObjectSettingsToXMLToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.ExportObjectSettingsToXMLToolStripMenuItem.Text = "Export Object Settings to XML..."
        '
        'ImportObjectSettingsToolStripMenuItem
        '
        Me.ImportObjectSettingsToolStripMenuItem.Name = "ImportObjectSettingsToolStripMenuItem"
        Me.ImportObjectSettingsToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.ImportObjectSettingsToolStripMenuItem.Text = "Import Object Settings..."
        '
        'SnPropertyGrid1
        '
        Me.SnPropertyGrid1.AllowDrop = True
        Me.SnPropertyGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SnPropertyGrid1.Location = New System.Drawing.Point(0, 32)
        Me.SnPropertyGrid1.Name = "SnPropertyGrid1"
        Me.SnPropertyGrid1.Size = New System.Drawing.Size(393, 419)
        Me.SnPropertyGrid1.TabIndex = 0
        '
        'BasicObjectsControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SnPropertyGrid1)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "BasicObjectsControl"
        Me.Size = New System.Drawing.Size(393, 451)
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents SnPropertyGrid1 As SNPropertyGrid
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lbObjectType As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ExportObjectSettingsToXMLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportObjectSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
