<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RenderSettingsControl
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RenderSettingsControl))
        Me.buttonGroup = New DControls.SNButtonGroup()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnList = New System.Windows.Forms.ToolStripDropDownButton()
        Me.FffToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.NewRenderSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewAsCopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.RenameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SnPropertyGrid1 = New Depence_2.SNPropertyGrid()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'buttonGroup
        '
        Me.buttonGroup.Dock = System.Windows.Forms.DockStyle.Top
        Me.buttonGroup.DrawText = True
        Me.buttonGroup.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.buttonGroup.IconSize = 16
        Me.buttonGroup.Location = New System.Drawing.Point(0, 32)
        Me.buttonGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.buttonGroup.MultiSelect = False
        Me.buttonGroup.Name = "buttonGroup"
        Me.buttonGroup.Padding = New System.Windows.Forms.Padding(20, 4, 20, 4)
        Me.buttonGroup.SelectedIndex = 0
        Me.buttonGroup.Size = New System.Drawing.Size(402, 26)
        Me.buttonGroup.TabIndex = 2
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(402, 32)
        Me.Panel1.TabIndex = 7
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnList, Me.ToolStripDropDownButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(32, 3)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(370, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnList
        '
        Me.btnList.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnList.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FffToolStripMenuItem})
        Me.btnList.Image = CType(resources.GetObject("btnList.Image"), System.Drawing.Image)
        Me.btnList.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnList.Name = "btnList"
        Me.btnList.Size = New System.Drawing.Size(58, 22)
        Me.btnList.Text = "Default"
        '
        'FffToolStripMenuItem
        '
        Me.FffToolStripMenuItem.Name = "FffToolStripMenuItem"
        Me.FffToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.FffToolStripMenuItem.Text = "fff"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewRenderSettingsToolStripMenuItem, Me.NewAsCopyToolStripMenuItem, Me.ToolStripMenuItem1, Me.RenameToolStripMenuItem, Me.DeleteToolStripMenuItem})
        Me.ToolStripDropDownButton1.Image = Global.Depence_2.My.Resources.Depence_2_Icons_2_Gear
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(29, 22)
        Me.ToolStripDropDownButton1.Text = "ToolStripDropDownButton1"
        '
        'NewRenderSettingsToolStripMenuItem
        '
        Me.NewRenderSettingsToolStripMenuItem.Name = "NewRenderSettingsToolStripMenuItem"
        Me.NewRenderSettingsToolStripMenuItem.Size = New System.Drawing.Size(143, 22)
        Me.NewRenderSettingsToolStripMenuItem.Text = "New..."
        '
        'NewAsCopyToolStripMenuItem
        '
        Me.NewAsCopyToolStripMenuItem.Name = "NewAsCopyToolStripMenuItem"
        Me.NewAsCopyToolStripMenuItem.Size = New System.Drawing.Size(143, 22)
        Me.NewAsCopyToolStripMenuItem.Text = "New as Copy"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(140, 6)
        '
        'RenameToolStripMenuItem
        '
        Me.RenameToolStripMenuItem.Name = "RenameToolStripMenuItem"
        Me.RenameToolStripMenuItem.Size = New System.Drawing.Size(143, 22)
        Me.RenameToolStripMenuItem.Text = "Rename"
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(143, 22)
        Me.DeleteToolStripMenuItem.Text = "Delete"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = Global.Depence_2.My.Resources.Depence_2_Icons_Settings
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(5, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(61, 4)
        '
        'SnPropertyGrid1
        '
        Me.SnPropertyGrid1.AllowDrop = True
        Me.SnPropertyGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SnPropertyGrid1.Location = New System.Drawing.Point(0, 58)
        Me.SnPropertyGrid1.Name = "SnPropertyGrid1"
        Me.SnPropertyGrid1.Size = New System.Drawing.Size(402, 454)
        Me.SnPropertyGrid1.TabIndex = 1
        '
        'RenderSettingsControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SnPropertyGrid1)
        Me.Controls.Add(Me.buttonGroup)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "RenderSettingsControl"
        Me.Size = New System.Drawing.Size(402, 512)
        Me.Panel1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents SnPropertyGrid1 As Depence_2.SNPropertyGrid
    Friend WithEvents buttonGroup As DControls.SNButtonGroup
    Friend WithEvents Panel1 As Windows.Forms.Panel
    Friend WithEvents PictureBox1 As Windows.Forms.PictureBox
    Friend WithEvents ContextMenuStrip1 As Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStrip1 As Windows.Forms.ToolStrip
    Friend WithEvents btnList As Windows.Forms.ToolStripDropDownButton
    Friend WithEvents FffToolStripMenuItem As Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripDropDownButton1 As Windows.Forms.ToolStripDropDownButton
    Friend WithEvents NewRenderSettingsToolStripMenuItem As Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewAsCopyToolStripMenuItem As Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As Windows.Forms.ToolStripSeparator
    Friend WithEvents RenameToolStripMenuItem As Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteToolStripMenuItem As Windows.Forms.ToolStripMenuItem
End Class
