<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctrPanTiltMovement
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
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ckSpeedFast = New System.Windows.Forms.ToolStripButton()
        Me.ckSpeedMed = New System.Windows.Forms.ToolStripButton()
        Me.ckSpeedSlow = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ckLockPan = New System.Windows.Forms.ToolStripButton()
        Me.ckLockTilt = New System.Windows.Forms.ToolStripButton()
        Me.ckSwapPT = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ckInvPan = New System.Windows.Forms.ToolStripButton()
        Me.ckInvTilt = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnCenter = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ckAbsolut = New System.Windows.Forms.ToolStripButton()
        Me.ckDelta = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.pDraw = New System.Windows.Forms.PictureBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.CtrSubSelector1 = New Depence_2.ctrSubSelector()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.pDraw, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ckSpeedFast, Me.ckSpeedMed, Me.ckSpeedSlow, Me.ToolStripSeparator1, Me.ckLockPan, Me.ckLockTilt, Me.ckSwapPT, Me.ToolStripSeparator2, Me.ckInvPan, Me.ckInvTilt, Me.ToolStripSeparator3, Me.btnCenter, Me.ToolStripSeparator4, Me.ckAbsolut, Me.ckDelta, Me.ToolStripSeparator5})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(585, 25)
        Me.ToolStrip1.TabIndex = 4
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ckSpeedFast
        '
        Me.ckSpeedFast.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ckSpeedFast.Image = Global.Depence_2.My.Resources.Resources.PanTilt_Fine3_24
        Me.ckSpeedFast.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ckSpeedFast.Name = "ckSpeedFast"
        Me.ckSpeedFast.Size = New System.Drawing.Size(23, 22)
        Me.ckSpeedFast.Text = "ToolStripButton1"
        Me.ckSpeedFast.ToolTipText = "Max Speed"
        '
        'ckSpeedMed
        '
        Me.ckSpeedMed.Checked = True
        Me.ckSpeedMed.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckSpeedMed.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ckSpeedMed.Image = Global.Depence_2.My.Resources.Resources.PanTilt_Fine2_24
        Me.ckSpeedMed.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ckSpeedMed.Name = "ckSpeedMed"
        Me.ckSpeedMed.Size = New System.Drawing.Size(23, 22)
        Me.ckSpeedMed.Text = "ToolStripButton2"
        Me.ckSpeedMed.ToolTipText = "Medium Speed"
        '
        'ckSpeedSlow
        '
        Me.ckSpeedSlow.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ckSpeedSlow.Image = Global.Depence_2.My.Resources.Resources.PanTilt_Fine1_24
        Me.ckSpeedSlow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ckSpeedSlow.Name = "ckSpeedSlow"
        Me.ckSpeedSlow.Size = New System.Drawing.Size(23, 22)
        Me.ckSpeedSlow.Text = "ToolStripButton3"
        Me.ckSpeedSlow.ToolTipText = "Min Speed"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ckLockPan
        '
        Me.ckLockPan.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ckLockPan.Image = Global.Depence_2.My.Resources.Resources.Lock_Pan_24
        Me.ckLockPan.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ckLockPan.Name = "ckLockPan"
        Me.ckLockPan.Size = New System.Drawing.Size(23, 22)
        Me.ckLockPan.Text = "ToolStripButton4"
        Me.ckLockPan.ToolTipText = "Lock Pan"
        '
        'ckLockTilt
        '
        Me.ckLockTilt.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ckLockTilt.Image = Global.Depence_2.My.Resources.Resources.Lock_Tilt_24
        Me.ckLockTilt.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ckLockTilt.Name = "ckLockTilt"
        Me.ckLockTilt.Size = New System.Drawing.Size(23, 22)
        Me.ckLockTilt.Text = "ToolStripButton5"
        Me.ckLockTilt.ToolTipText = "Lock Tilt"
        '
        'ckSwapPT
        '
        Me.ckSwapPT.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ckSwapPT.Image = Global.Depence_2.My.Resources.Resources.Swap_Pan_Tilt_24
        Me.ckSwapPT.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ckSwapPT.Name = "ckSwapPT"
        Me.ckSwapPT.Size = New System.Drawing.Size(23, 22)
        Me.ckSwapPT.Text = "ToolStripButton6"
        Me.ckSwapPT.ToolTipText = "Swap Pan / Tilt"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ckInvPan
        '
        Me.ckInvPan.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ckInvPan.Image = Global.Depence_2.My.Resources.Resources.Invert_Pan_24
        Me.ckInvPan.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ckInvPan.Name = "ckInvPan"
        Me.ckInvPan.Size = New System.Drawing.Size(23, 22)
        Me.ckInvPan.Text = "ToolStripButton7"
        Me.ckInvPan.ToolTipText = "Invert Pan"
        '
        'ckInvTilt
        '
        Me.ckInvTilt.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ckInvTilt.Image = Global.Depence_2.My.Resources.Resources.Invert_Tilt_24
        Me.ckInvTilt.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ckInvTilt.Name = "ckInvTilt"
        Me.ckInvTilt.Size = New System.Drawing.Size(23, 22)
        Me.ckInvTilt.Text = "ToolStripButton8"
        Me.ckInvTilt.ToolTipText = "Invert Tilt"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'btnCenter
        '
        Me.btnCenter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnCenter.Image = Global.Depence_2.My.Resources.Resources.PanTilt_Center_24
        Me.btnCenter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCenter.Name = "btnCenter"
        Me.btnCenter.Size = New System.Drawing.Size(23, 22)
        Me.btnCenter.Text = "ToolStripButton9"
        Me.btnCenter.ToolTipText = "Center Pan Tilt"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'ckAbsolut
        '
        Me.ckAbsolut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ckAbsolut.Image = Global.Depence_2.My.Resources.Resources.PanTilt_Absolut
        Me.ckAbsolut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ckAbsolut.Name = "ckAbsolut"
        Me.ckAbsolut.Size = New System.Drawing.Size(23, 22)
        Me.ckAbsolut.Text = "ToolStripButton10"
        Me.ckAbsolut.ToolTipText = "Absolute Move"
        '
        'ckDelta
        '
        Me.ckDelta.Checked = True
        Me.ckDelta.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckDelta.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ckDelta.Image = Global.Depence_2.My.Resources.Resources.Delta_Position_24
        Me.ckDelta.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ckDelta.Name = "ckDelta"
        Me.ckDelta.Size = New System.Drawing.Size(23, 22)
        Me.ckDelta.Text = "ToolStripButton11"
        Me.ckDelta.ToolTipText = "Delta Move"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'pDraw
        '
        Me.pDraw.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pDraw.BackColor = System.Drawing.Color.Black
        Me.pDraw.Location = New System.Drawing.Point(3, 3)
        Me.pDraw.Name = "pDraw"
        Me.pDraw.Size = New System.Drawing.Size(285, 349)
        Me.pDraw.TabIndex = 5
        Me.pDraw.TabStop = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 30
        '
        'CtrSubSelector1
        '
        Me.CtrSubSelector1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.CtrSubSelector1.Location = New System.Drawing.Point(0, 385)
        Me.CtrSubSelector1.Name = "CtrSubSelector1"
        Me.CtrSubSelector1.Size = New System.Drawing.Size(585, 40)
        Me.CtrSubSelector1.TabIndex = 6
        Me.CtrSubSelector1.Tag = "XC"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.pDraw)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 25)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.Panel1.Size = New System.Drawing.Size(585, 360)
        Me.Panel1.TabIndex = 7
        '
        'ctrPanTiltMovement
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.CtrSubSelector1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "ctrPanTiltMovement"
        Me.Size = New System.Drawing.Size(585, 425)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.pDraw, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ckSpeedFast As System.Windows.Forms.ToolStripButton
    Friend WithEvents ckSpeedMed As System.Windows.Forms.ToolStripButton
    Friend WithEvents ckSpeedSlow As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ckLockPan As System.Windows.Forms.ToolStripButton
    Friend WithEvents ckLockTilt As System.Windows.Forms.ToolStripButton
    Friend WithEvents ckSwapPT As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ckInvPan As System.Windows.Forms.ToolStripButton
    Friend WithEvents ckInvTilt As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnCenter As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ckAbsolut As System.Windows.Forms.ToolStripButton
    Friend WithEvents ckDelta As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents pDraw As System.Windows.Forms.PictureBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents CtrSubSelector1 As Depence_2.ctrSubSelector
    Friend WithEvents Panel1 As System.Windows.Forms.Panel

End Class
