<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class DMXOutputGrid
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
    Me.HS1 = New System.Windows.Forms.HScrollBar
    Me.VS1 = New System.Windows.Forms.VScrollBar
    Me.SuspendLayout()
    '
    'HS1
    '
    Me.HS1.Location = New System.Drawing.Point(153, 203)
    Me.HS1.Name = "HS1"
    Me.HS1.Size = New System.Drawing.Size(80, 17)
    Me.HS1.TabIndex = 2
    Me.HS1.Visible = False
    '
    'VS1
    '
    Me.VS1.Location = New System.Drawing.Point(305, 95)
    Me.VS1.Name = "VS1"
    Me.VS1.Size = New System.Drawing.Size(17, 80)
    Me.VS1.TabIndex = 3
    Me.VS1.Visible = False
    '
    'DMXOutputGrid
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.Controls.Add(Me.VS1)
    Me.Controls.Add(Me.HS1)
    Me.Name = "DMXOutputGrid"
    Me.Size = New System.Drawing.Size(478, 310)
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents HS1 As System.Windows.Forms.HScrollBar
  Friend WithEvents VS1 As System.Windows.Forms.VScrollBar

End Class
