<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlEventOverviewScrollBar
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.pDraw = New System.Windows.Forms.PictureBox()
        Me.picLeft = New System.Windows.Forms.PictureBox()
        Me.picRight = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.pDraw, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.pDraw, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.picLeft, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.picRight, 2, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(717, 30)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'pDraw
        '
        Me.pDraw.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pDraw.Location = New System.Drawing.Point(23, 1)
        Me.pDraw.Margin = New System.Windows.Forms.Padding(1)
        Me.pDraw.Name = "pDraw"
        Me.pDraw.Size = New System.Drawing.Size(671, 28)
        Me.pDraw.TabIndex = 1
        Me.pDraw.TabStop = False
        '
        'picLeft
        '
        Me.picLeft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picLeft.Location = New System.Drawing.Point(1, 1)
        Me.picLeft.Margin = New System.Windows.Forms.Padding(1, 1, 0, 1)
        Me.picLeft.Name = "picLeft"
        Me.picLeft.Size = New System.Drawing.Size(21, 28)
        Me.picLeft.TabIndex = 2
        Me.picLeft.TabStop = False
        '
        'picRight
        '
        Me.picRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picRight.Location = New System.Drawing.Point(695, 1)
        Me.picRight.Margin = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.picRight.Name = "picRight"
        Me.picRight.Size = New System.Drawing.Size(21, 28)
        Me.picRight.TabIndex = 3
        Me.picRight.TabStop = False
        '
        'ctlEventOverviewScrollBar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "ctlEventOverviewScrollBar"
        Me.Size = New System.Drawing.Size(717, 30)
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.pDraw, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents pDraw As System.Windows.Forms.PictureBox
    Friend WithEvents picLeft As System.Windows.Forms.PictureBox
    Friend WithEvents picRight As System.Windows.Forms.PictureBox

End Class
