<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScreen_Menu_Control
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmScreen_Menu_Control))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnMoveTool = New System.Windows.Forms.ToolStripButton()
        Me.btnRotateTool = New System.Windows.Forms.ToolStripButton()
        Me.btnScaleTool = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnTerrainSurfaceTool = New System.Windows.Forms.ToolStripButton()
        Me.btnTerrainPainterTool = New System.Windows.Forms.ToolStripButton()
        Me.btnTerrainPlaceTool = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnSplineTool = New System.Windows.Forms.ToolStripButton()
        Me.btnSplineCircleTool = New System.Windows.Forms.ToolStripButton()
        Me.btnSplineRectTool = New System.Windows.Forms.ToolStripButton()
        Me.btnSplineStarTool = New System.Windows.Forms.ToolStripButton()
        Me.btnSplineFormularTool = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnHotTrackTool = New System.Windows.Forms.ToolStripButton()
        Me.btnFixtureHang = New System.Windows.Forms.ToolStripButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnMoveTool, Me.btnRotateTool, Me.btnScaleTool, Me.ToolStripSeparator1, Me.btnTerrainSurfaceTool, Me.btnTerrainPainterTool, Me.btnTerrainPlaceTool, Me.ToolStripSeparator2, Me.btnSplineTool, Me.btnSplineCircleTool, Me.btnSplineRectTool, Me.btnSplineStarTool, Me.btnSplineFormularTool, Me.ToolStripSeparator3, Me.btnHotTrackTool, Me.btnFixtureHang})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(63, 468)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnMoveTool
        '
        Me.btnMoveTool.CheckOnClick = True
        Me.btnMoveTool.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnMoveTool.Image = Global.Depence_2.My.Resources.ToolGraphics.MoveMode_24px
        Me.btnMoveTool.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnMoveTool.Name = "btnMoveTool"
        Me.btnMoveTool.Size = New System.Drawing.Size(61, 28)
        Me.btnMoveTool.Tag = "0"
        Me.btnMoveTool.Text = "btnMoveTool"
        Me.btnMoveTool.ToolTipText = "Move selected Objects in all directions."
        '
        'btnRotateTool
        '
        Me.btnRotateTool.CheckOnClick = True
        Me.btnRotateTool.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnRotateTool.Image = Global.Depence_2.My.Resources.ToolGraphics.Rotate_24px
        Me.btnRotateTool.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRotateTool.Name = "btnRotateTool"
        Me.btnRotateTool.Size = New System.Drawing.Size(61, 28)
        Me.btnRotateTool.Tag = "1"
        Me.btnRotateTool.Text = "btnRotateTool"
        Me.btnRotateTool.ToolTipText = "Rotate selected Objects around its center."
        '
        'btnScaleTool
        '
        Me.btnScaleTool.CheckOnClick = True
        Me.btnScaleTool.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnScaleTool.Image = Global.Depence_2.My.Resources.ToolGraphics.Scale_24px
        Me.btnScaleTool.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnScaleTool.Name = "btnScaleTool"
        Me.btnScaleTool.Size = New System.Drawing.Size(61, 28)
        Me.btnScaleTool.Tag = "2"
        Me.btnScaleTool.Text = "btnScaleTool"
        Me.btnScaleTool.ToolTipText = "Free scale selected objects."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(61, 6)
        '
        'btnTerrainSurfaceTool
        '
        Me.btnTerrainSurfaceTool.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnTerrainSurfaceTool.Image = Global.Depence_2.My.Resources.ToolGraphics.TerrainSurfaceTool_24px
        Me.btnTerrainSurfaceTool.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTerrainSurfaceTool.Name = "btnTerrainSurfaceTool"
        Me.btnTerrainSurfaceTool.Size = New System.Drawing.Size(61, 28)
        Me.btnTerrainSurfaceTool.Tag = "3"
        Me.btnTerrainSurfaceTool.Text = "btnTerrainSurfaceTool"
        Me.btnTerrainSurfaceTool.ToolTipText = "Sculpt the Terrain heights using different draw tools"
        '
        'btnTerrainPainterTool
        '
        Me.btnTerrainPainterTool.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnTerrainPainterTool.Image = Global.Depence_2.My.Resources.ToolGraphics.TerrainSurfacePainterTool_24px
        Me.btnTerrainPainterTool.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTerrainPainterTool.Name = "btnTerrainPainterTool"
        Me.btnTerrainPainterTool.Size = New System.Drawing.Size(61, 28)
        Me.btnTerrainPainterTool.Tag = "4"
        Me.btnTerrainPainterTool.Text = "btnTerrainPainterTool"
        Me.btnTerrainPainterTool.ToolTipText = "Paint Materials onto the Terrain Surface"
        '
        'btnTerrainPlaceTool
        '
        Me.btnTerrainPlaceTool.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnTerrainPlaceTool.Image = Global.Depence_2.My.Resources.ToolGraphics.TerrainPlaceTool_24px
        Me.btnTerrainPlaceTool.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTerrainPlaceTool.Name = "btnTerrainPlaceTool"
        Me.btnTerrainPlaceTool.Size = New System.Drawing.Size(61, 28)
        Me.btnTerrainPlaceTool.Tag = "5"
        Me.btnTerrainPlaceTool.Text = "btnTerrainPlaceTool"
        Me.btnTerrainPlaceTool.ToolTipText = "Mass place models on the terrain surface."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(61, 6)
        '
        'btnSplineTool
        '
        Me.btnSplineTool.CheckOnClick = True
        Me.btnSplineTool.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSplineTool.Image = Global.Depence_2.My.Resources.ToolGraphics.Spline_24px
        Me.btnSplineTool.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSplineTool.Name = "btnSplineTool"
        Me.btnSplineTool.Size = New System.Drawing.Size(61, 28)
        Me.btnSplineTool.Tag = "6"
        Me.btnSplineTool.Text = "btnSplineTool"
        Me.btnSplineTool.ToolTipText = "Draw a Spline"
        '
        'btnSplineCircleTool
        '
        Me.btnSplineCircleTool.CheckOnClick = True
        Me.btnSplineCircleTool.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSplineCircleTool.Image = Global.Depence_2.My.Resources.ToolGraphics.SplineCircle_24px
        Me.btnSplineCircleTool.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSplineCircleTool.Name = "btnSplineCircleTool"
        Me.btnSplineCircleTool.Size = New System.Drawing.Size(61, 28)
        Me.btnSplineCircleTool.Tag = "7"
        Me.btnSplineCircleTool.Text = "btnSplineCircleTool"
        Me.btnSplineCircleTool.ToolTipText = "Draw a Circle Spline"
        '
        'btnSplineRectTool
        '
        Me.btnSplineRectTool.CheckOnClick = True
        Me.btnSplineRectTool.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSplineRectTool.Image = Global.Depence_2.My.Resources.ToolGraphics.RectangleSpline_24px
        Me.btnSplineRectTool.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSplineRectTool.Name = "btnSplineRectTool"
        Me.btnSplineRectTool.Size = New System.Drawing.Size(61, 28)
        Me.btnSplineRectTool.Tag = "8"
        Me.btnSplineRectTool.Text = "btnSplineRectTool"
        Me.btnSplineRectTool.ToolTipText = "Draw a Rectangle Spline"
        '
        'btnSplineStarTool
        '
        Me.btnSplineStarTool.CheckOnClick = True
        Me.btnSplineStarTool.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSplineStarTool.Image = Global.Depence_2.My.Resources.ToolGraphics.Star_24px
        Me.btnSplineStarTool.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSplineStarTool.Name = "btnSplineStarTool"
        Me.btnSplineStarTool.Size = New System.Drawing.Size(61, 28)
        Me.btnSplineStarTool.Tag = "9"
        Me.btnSplineStarTool.Text = "btnSplineStarTool"
        Me.btnSplineStarTool.ToolTipText = "Draw a Star Spline"
        '
        'btnSplineFormularTool
        '
        Me.btnSplineFormularTool.CheckOnClick = True
        Me.btnSplineFormularTool.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSplineFormularTool.Image = Global.Depence_2.My.Resources.ToolGraphics.FormulaSpline_24px
        Me.btnSplineFormularTool.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSplineFormularTool.Name = "btnSplineFormularTool"
        Me.btnSplineFormularTool.Size = New System.Drawing.Size(61, 28)
        Me.btnSplineFormularTool.Tag = "10"
        Me.btnSplineFormularTool.Text = "btnSplineFormularTool"
        Me.btnSplineFormularTool.ToolTipText = "Draw a Formular Spline"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(61, 6)
        '
        'btnHotTrackTool
        '
        Me.btnHotTrackTool.CheckOnClick = True
        Me.btnHotTrackTool.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnHotTrackTool.Image = Global.Depence_2.My.Resources.ToolGraphics.Depence_2_Icons_2_HotTrack
        Me.btnHotTrackTool.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnHotTrackTool.Name = "btnHotTrackTool"
        Me.btnHotTrackTool.Size = New System.Drawing.Size(61, 28)
        Me.btnHotTrackTool.Tag = "11"
        Me.btnHotTrackTool.Text = "btnHotTrackTool"
        Me.btnHotTrackTool.ToolTipText = "Focus all selected Moving-Fixtures to the picked position"
        '
        'btnFixtureHang
        '
        Me.btnFixtureHang.CheckOnClick = True
        Me.btnFixtureHang.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnFixtureHang.Image = Global.Depence_2.My.Resources.ToolGraphics.FixtureHangTool_64px
        Me.btnFixtureHang.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFixtureHang.Name = "btnFixtureHang"
        Me.btnFixtureHang.Size = New System.Drawing.Size(61, 28)
        Me.btnFixtureHang.Tag = "13"
        Me.btnFixtureHang.Text = "ToolStripButton1"
        Me.btnFixtureHang.ToolTipText = "Hang Fixtures onto trusses or splines"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = Global.Depence_2.My.Resources.ToolGraphics.Rentelin_Logo
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PictureBox1.Location = New System.Drawing.Point(0, 489)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(63, 184)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'frmScreen_Menu_Control
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(63, 673)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.DockAreas = CType((WeifenLuo.WinFormsUI.Docking.DockAreas.Float Or WeifenLuo.WinFormsUI.Docking.DockAreas.Document), WeifenLuo.WinFormsUI.Docking.DockAreas)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmScreen_Menu_Control"
        Me.Text = "Control Menu"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnMoveTool As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnRotateTool As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnScaleTool As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnTerrainSurfaceTool As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnTerrainPainterTool As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnTerrainPlaceTool As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnSplineTool As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSplineCircleTool As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSplineRectTool As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSplineStarTool As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSplineFormularTool As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnHotTrackTool As System.Windows.Forms.ToolStripButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnFixtureHang As System.Windows.Forms.ToolStripButton
End Class
