Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctrSubSelector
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
        Me.XtraScrollableControl1 = New DevExpress.XtraEditors.XtraScrollableControl()
        Me.pDraw = New System.Windows.Forms.PictureBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SetAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetNoneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InvertToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.XtraScrollableControl1.SuspendLayout()
        CType(Me.pDraw, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'XtraScrollableControl1
        '
        Me.XtraScrollableControl1.Controls.Add(Me.pDraw)
        Me.XtraScrollableControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraScrollableControl1.Location = New System.Drawing.Point(0, 0)
        Me.XtraScrollableControl1.Name = "XtraScrollableControl1"
        Me.XtraScrollableControl1.Size = New System.Drawing.Size(476, 33)
        Me.XtraScrollableControl1.TabIndex = 0
        Me.XtraScrollableControl1.Tag = "XC"
        '
        'pDraw
        '
        Me.pDraw.Location = New System.Drawing.Point(0, 0)
        Me.pDraw.Name = "pDraw"
        Me.pDraw.Size = New System.Drawing.Size(256, 27)
        Me.pDraw.TabIndex = 0
        Me.pDraw.TabStop = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SetAllToolStripMenuItem, Me.SetNoneToolStripMenuItem, Me.InvertToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(105, 70)
        '
        'SetAllToolStripMenuItem
        '
        Me.SetAllToolStripMenuItem.Name = "SetAllToolStripMenuItem"
        Me.SetAllToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SetAllToolStripMenuItem.Text = "all"
        '
        'SetNoneToolStripMenuItem
        '
        Me.SetNoneToolStripMenuItem.Name = "SetNoneToolStripMenuItem"
        Me.SetNoneToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SetNoneToolStripMenuItem.Text = "none"
        '
        'InvertToolStripMenuItem
        '
        Me.InvertToolStripMenuItem.Name = "InvertToolStripMenuItem"
        Me.InvertToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.InvertToolStripMenuItem.Text = "invert"
        '
        'ctrSubSelector
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.XtraScrollableControl1)
        Me.Name = "ctrSubSelector"
        Me.Size = New System.Drawing.Size(476, 33)
        Me.XtraScrollableControl1.ResumeLayout(False)
        CType(Me.pDraw, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents XtraScrollableControl1 As DevExpress.XtraEditors.XtraScrollableControl
    Friend WithEvents pDraw As PictureBox
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents SetAllToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SetNoneToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents InvertToolStripMenuItem As ToolStripMenuItem
End Class
