<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgHeightmapImport
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.edMinHeight = New DControls.InputLabel()
        Me.edMaxHeight = New DControls.InputLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'edMinHeight
        '
        Me.edMinHeight.Caption = "Min Height"
        Me.edMinHeight.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edMinHeight.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edMinHeight.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edMinHeight.DecimalPlaces = 0
        Me.edMinHeight.HideCaption = False
        Me.edMinHeight.Increment = 1.0!
        Me.edMinHeight.IncrementLarge = 10.0!
        Me.edMinHeight.Location = New System.Drawing.Point(15, 35)
        Me.edMinHeight.MaxValue = 50000.0!
        Me.edMinHeight.MinValue = -500000.0!
        Me.edMinHeight.Name = "edMinHeight"
        Me.edMinHeight.Padding = New System.Windows.Forms.Padding(5)
        Me.edMinHeight.Size = New System.Drawing.Size(103, 33)
        Me.edMinHeight.TabIndex = 3
        Me.edMinHeight.UnderlineValue = True
        Me.edMinHeight.UnitText = "m"
        Me.edMinHeight.UseMeasurement = False
        Me.edMinHeight.Value = 0.0R
        Me.edMinHeight.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edMinHeight.ValueBackgroundColor = System.Drawing.SystemColors.Window
        Me.edMinHeight.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edMinHeight.ValueForeColor = System.Drawing.SystemColors.Highlight
        '
        'edMaxHeight
        '
        Me.edMaxHeight.Caption = "Max Height"
        Me.edMaxHeight.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edMaxHeight.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edMaxHeight.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edMaxHeight.DecimalPlaces = 0
        Me.edMaxHeight.HideCaption = False
        Me.edMaxHeight.Increment = 1.0!
        Me.edMaxHeight.IncrementLarge = 10.0!
        Me.edMaxHeight.Location = New System.Drawing.Point(136, 35)
        Me.edMaxHeight.MaxValue = 50000.0!
        Me.edMaxHeight.MinValue = 1.0!
        Me.edMaxHeight.Name = "edMaxHeight"
        Me.edMaxHeight.Padding = New System.Windows.Forms.Padding(5)
        Me.edMaxHeight.Size = New System.Drawing.Size(103, 33)
        Me.edMaxHeight.TabIndex = 4
        Me.edMaxHeight.UnderlineValue = True
        Me.edMaxHeight.UnitText = "m"
        Me.edMaxHeight.UseMeasurement = False
        Me.edMaxHeight.Value = 50.0R
        Me.edMaxHeight.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edMaxHeight.ValueBackgroundColor = System.Drawing.SystemColors.Window
        Me.edMaxHeight.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edMaxHeight.ValueForeColor = System.Drawing.SystemColors.Highlight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(229, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Define the min/max extends of your heightmap."
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(43, 84)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "OK"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(136, 84)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 7
        Me.Button2.Text = "Cancel"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'dlgHeightmapImport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(257, 116)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.edMaxHeight)
        Me.Controls.Add(Me.edMinHeight)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgHeightmapImport"
        Me.ShowIcon = False
        Me.Text = "Import Heightmap"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents edMinHeight As DControls.InputLabel
    Friend WithEvents edMaxHeight As DControls.InputLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
