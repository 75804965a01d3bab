<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MeshObjectsControl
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
        Me.buttonGroup = New DControls.SNButtonGroup()
        Me.pnMat = New System.Windows.Forms.Panel()
        Me.btnUVMapper = New System.Windows.Forms.Button()
        Me.cbCompressTextures = New System.Windows.Forms.CheckBox()
        Me.lbType = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.SnPropertyGrid1 = New Depence_2.SNPropertyGrid()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PBRMaterialToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WaterShaderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LightEmitterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VideoWallToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SelectAllMeshesWithSameMaterialToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lbObjectType = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.pnMat.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'buttonGroup
        '
        Me.buttonGroup.AllowDrawControlBoxes = False
        Me.buttonGroup.BackColor_GradientDown = System.Drawing.SystemColors.Control
        Me.buttonGroup.BackColor_GradientUp = System.Drawing.SystemColors.ControlLight
        Me.buttonGroup.ButtonAutoSize = True
        Me.buttonGroup.ButtonColor_Checked = System.Drawing.SystemColors.ControlDarkDark
        Me.buttonGroup.ButtonColor_GradientDown = System.Drawing.SystemColors.ControlDark
        Me.buttonGroup.ButtonColor_GradientUp = System.Drawing.SystemColors.ControlLight
        Me.buttonGroup.ButtonWidth = 96
        Me.buttonGroup.Dock = System.Windows.Forms.DockStyle.Top
        Me.buttonGroup.DrawText = True
        Me.buttonGroup.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.buttonGroup.IconSize = 16
        Me.buttonGroup.Location = New System.Drawing.Point(0, 32)
        Me.buttonGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.buttonGroup.MultiSelect = False
        Me.buttonGroup.Name = "buttonGroup"
        Me.buttonGroup.Padding = New System.Windows.Forms.Padding(4)
        Me.buttonGroup.SelectedIndex = 0
        Me.buttonGroup.Size = New System.Drawing.Size(333, 26)
        Me.buttonGroup.TabIndex = 1
        '
        'pnMat
        '
        Me.pnMat.Controls.Add(Me.btnUVMapper)
        Me.pnMat.Controls.Add(Me.cbCompressTextures)
        Me.pnMat.Controls.Add(Me.lbType)
        Me.pnMat.Controls.Add(Me.Button3)
        Me.pnMat.Controls.Add(Me.Button2)
        Me.pnMat.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnMat.Location = New System.Drawing.Point(0, 58)
        Me.pnMat.Name = "pnMat"
        Me.pnMat.Size = New System.Drawing.Size(333, 84)
        Me.pnMat.TabIndex = 4
        Me.pnMat.Visible = False
        '
        'btnUVMapper
        '
        Me.btnUVMapper.Location = New System.Drawing.Point(224, 30)
        Me.btnUVMapper.Name = "btnUVMapper"
        Me.btnUVMapper.Size = New System.Drawing.Size(99, 23)
        Me.btnUVMapper.TabIndex = 6
        Me.btnUVMapper.Text = "UV Mapping"
        Me.btnUVMapper.UseVisualStyleBackColor = True
        '
        'cbCompressTextures
        '
        Me.cbCompressTextures.Location = New System.Drawing.Point(120, 58)
        Me.cbCompressTextures.Name = "cbCompressTextures"
        Me.cbCompressTextures.Size = New System.Drawing.Size(113, 20)
        Me.cbCompressTextures.TabIndex = 5
        Me.cbCompressTextures.Text = "Compress Textures"
        Me.cbCompressTextures.UseVisualStyleBackColor = True
        '
        'lbType
        '
        Me.lbType.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbType.Location = New System.Drawing.Point(12, 4)
        Me.lbType.Name = "lbType"
        Me.lbType.Size = New System.Drawing.Size(230, 23)
        Me.lbType.TabIndex = 4
        Me.lbType.Text = "PBR Material"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(120, 30)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(98, 23)
        Me.Button3.TabIndex = 3
        Me.Button3.Text = "Change Type"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(15, 30)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(99, 23)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Export to file..."
        Me.Button2.UseVisualStyleBackColor = True
        '
        'SnPropertyGrid1
        '
        Me.SnPropertyGrid1.AllowDrop = True
        Me.SnPropertyGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SnPropertyGrid1.Location = New System.Drawing.Point(0, 142)
        Me.SnPropertyGrid1.Name = "SnPropertyGrid1"
        Me.SnPropertyGrid1.Size = New System.Drawing.Size(333, 248)
        Me.SnPropertyGrid1.TabIndex = 5
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PBRMaterialToolStripMenuItem, Me.WaterShaderToolStripMenuItem, Me.LightEmitterToolStripMenuItem, Me.VideoWallToolStripMenuItem, Me.ToolStripMenuItem1, Me.SelectAllMeshesWithSameMaterialToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(267, 142)
        '
        'PBRMaterialToolStripMenuItem
        '
        Me.PBRMaterialToolStripMenuItem.Name = "PBRMaterialToolStripMenuItem"
        Me.PBRMaterialToolStripMenuItem.Size = New System.Drawing.Size(266, 22)
        Me.PBRMaterialToolStripMenuItem.Text = "PBR Material"
        '
        'WaterShaderToolStripMenuItem
        '
        Me.WaterShaderToolStripMenuItem.Name = "WaterShaderToolStripMenuItem"
        Me.WaterShaderToolStripMenuItem.Size = New System.Drawing.Size(266, 22)
        Me.WaterShaderToolStripMenuItem.Text = "Water Shader"
        '
        'LightEmitterToolStripMenuItem
        '
        Me.LightEmitterToolStripMenuItem.Name = "LightEmitterToolStripMenuItem"
        Me.LightEmitterToolStripMenuItem.Size = New System.Drawing.Size(266, 22)
        Me.LightEmitterToolStripMenuItem.Text = "Light Emitter"
        '
        'VideoWallToolStripMenuItem
        '
        Me.VideoWallToolStripMenuItem.Name = "VideoWallToolStripMenuItem"
        Me.VideoWallToolStripMenuItem.Size = New System.Drawing.Size(266, 22)
        Me.VideoWallToolStripMenuItem.Text = "Video Wall"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(263, 6)
        '
        'SelectAllMeshesWithSameMaterialToolStripMenuItem
        '
        Me.SelectAllMeshesWithSameMaterialToolStripMenuItem.Name = "SelectAllMeshesWithSameMaterialToolStripMenuItem"
        Me.SelectAllMeshesWithSameMaterialToolStripMenuItem.Size = New System.Drawing.Size(266, 22)
        Me.SelectAllMeshesWithSameMaterialToolStripMenuItem.Text = "Select all meshes with same material"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lbObjectType)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(333, 32)
        Me.Panel1.TabIndex = 6
        '
        'lbObjectType
        '
        Me.lbObjectType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbObjectType.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbObjectType.Location = New System.Drawing.Point(28, 4)
        Me.lbObjectType.Name = "lbObjectType"
        Me.lbObjectType.Size = New System.Drawing.Size(295, 23)
        Me.lbObjectType.TabIndex = 1
        Me.lbObjectType.Text = "Selected Object (Type) [0]"
        Me.lbObjectType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = Global.Depence_2.My.Resources.Resource1.Atmosphere
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(5, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'MeshObjectsControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SnPropertyGrid1)
        Me.Controls.Add(Me.pnMat)
        Me.Controls.Add(Me.buttonGroup)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "MeshObjectsControl"
        Me.Size = New System.Drawing.Size(333, 390)
        Me.pnMat.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents buttonGroup As DControls.SNButtonGroup
    Friend WithEvents pnMat As Panel
    Friend WithEvents Button3 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents SnPropertyGrid1 As SNPropertyGrid
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents PBRMaterialToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents WaterShaderToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents lbType As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents lbObjectType As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents cbCompressTextures As CheckBox
    Friend WithEvents LightEmitterToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents SelectAllMeshesWithSameMaterialToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents VideoWallToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents btnUVMapper As Button
End Class
