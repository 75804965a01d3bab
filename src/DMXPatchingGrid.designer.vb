<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DMXPatchingGrid
    Inherits System.Windows.Forms.UserControl

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Me.VS1 = New System.Windows.Forms.VScrollBar()
        Me.HS1 = New System.Windows.Forms.HScrollBar()
        Me.SuspendLayout()
        '
        'VS1
        '
        Me.VS1.Location = New System.Drawing.Point(364, 118)
        Me.VS1.Name = "VS1"
        Me.VS1.Size = New System.Drawing.Size(17, 80)
        Me.VS1.TabIndex = 5
        Me.VS1.Visible = False
        '
        'HS1
        '
        Me.HS1.Location = New System.Drawing.Point(212, 226)
        Me.HS1.Name = "HS1"
        Me.HS1.Size = New System.Drawing.Size(80, 17)
        Me.HS1.TabIndex = 4
        Me.HS1.Visible = False
        '
        'DMXPatchingGrid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.VS1)
        Me.Controls.Add(Me.HS1)
        Me.Name = "DMXPatchingGrid"
        Me.Size = New System.Drawing.Size(592, 360)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents VS1 As VScrollBar
    Friend WithEvents HS1 As HScrollBar

End Class
