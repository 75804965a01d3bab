<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PatchGrid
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
        Me.pDraw = New System.Windows.Forms.PictureBox()
        CType(Me.pDraw, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pDraw
        '
        Me.pDraw.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pDraw.Location = New System.Drawing.Point(0, 0)
        Me.pDraw.Name = "pDraw"
        Me.pDraw.Size = New System.Drawing.Size(528, 305)
        Me.pDraw.TabIndex = 0
        Me.pDraw.TabStop = False
        '
        'PatchGrid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pDraw)
        Me.Name = "PatchGrid"
        Me.Size = New System.Drawing.Size(528, 305)
        CType(Me.pDraw, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pDraw As System.Windows.Forms.PictureBox

End Class
