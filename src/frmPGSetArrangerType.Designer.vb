<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPGSetArrangerType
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
        Me.components = New System.ComponentModel.Container()
        Me.BG1 = New DControls.SNButtonGroup()
        Me.ilWings = New DControls.InputLabel()
        Me.ilBlocks = New DControls.InputLabel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'BG1
        '
        Me.BG1.Dock = System.Windows.Forms.DockStyle.Top
        Me.BG1.DrawText = True
        Me.BG1.IconSize = 16
        Me.BG1.Location = New System.Drawing.Point(0, 0)
        Me.BG1.MultiSelect = False
        Me.BG1.Name = "BG1"
        Me.BG1.SelectedIndex = 0
        Me.BG1.Size = New System.Drawing.Size(174, 34)
        Me.BG1.TabIndex = 0
        '
        'ilWings
        '
        Me.ilWings.AllowChangeValueMouseUpDown = True
        Me.ilWings.AllowInputAfterDoubleClick = True
        Me.ilWings.Caption = "Wings"
        Me.ilWings.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.ilWings.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.ilWings.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.ilWings.DecimalPlaces = 0
        Me.ilWings.Default_Unit_Imperial = """"
        Me.ilWings.Default_Unit_Metric = "cm"
        Me.ilWings.HideCaption = False
        Me.ilWings.Increment = 1.0!
        Me.ilWings.IncrementLarge = 10.0!
        Me.ilWings.Indeterminate = False
        Me.ilWings.InternalSize = Globals.InternalSize.WorkingSize
        Me.ilWings.Location = New System.Drawing.Point(12, 37)
        Me.ilWings.MaxValue = 100.0!
        Me.ilWings.MinValue = 1.0!
        Me.ilWings.Name = "ilWings"
        Me.ilWings.ShowValueOnDisable = True
        Me.ilWings.Size = New System.Drawing.Size(70, 37)
        Me.ilWings.TabIndex = 1
        Me.ilWings.UnderlineValue = True
        Me.ilWings.UnitText = ""
        Me.ilWings.UseMeasurement = False
        Me.ilWings.UserDrawText = False
        Me.ilWings.UserText = ""
        Me.ilWings.Value = 1.0R
        Me.ilWings.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.ilWings.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.ilWings.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ilWings.ValueForeColor = System.Drawing.SystemColors.Highlight
        '
        'ilBlocks
        '
        Me.ilBlocks.AllowChangeValueMouseUpDown = True
        Me.ilBlocks.AllowInputAfterDoubleClick = True
        Me.ilBlocks.Caption = "Blocks"
        Me.ilBlocks.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.ilBlocks.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.ilBlocks.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.ilBlocks.DecimalPlaces = 0
        Me.ilBlocks.Default_Unit_Imperial = """"
        Me.ilBlocks.Default_Unit_Metric = "cm"
        Me.ilBlocks.HideCaption = False
        Me.ilBlocks.Increment = 1.0!
        Me.ilBlocks.IncrementLarge = 10.0!
        Me.ilBlocks.Indeterminate = False
        Me.ilBlocks.InternalSize = Globals.InternalSize.WorkingSize
        Me.ilBlocks.Location = New System.Drawing.Point(88, 37)
        Me.ilBlocks.MaxValue = 100.0!
        Me.ilBlocks.MinValue = 1.0!
        Me.ilBlocks.Name = "ilBlocks"
        Me.ilBlocks.ShowValueOnDisable = True
        Me.ilBlocks.Size = New System.Drawing.Size(70, 37)
        Me.ilBlocks.TabIndex = 1
        Me.ilBlocks.UnderlineValue = True
        Me.ilBlocks.UnitText = ""
        Me.ilBlocks.UseMeasurement = False
        Me.ilBlocks.UserDrawText = False
        Me.ilBlocks.UserText = ""
        Me.ilBlocks.Value = 1.0R
        Me.ilBlocks.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.ilBlocks.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.ilBlocks.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ilBlocks.ValueForeColor = System.Drawing.SystemColors.Highlight
        '
        'Timer1
        '
        Me.Timer1.Interval = 250
        '
        'frmPGSetArrangerType
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(174, 79)
        Me.ControlBox = False
        Me.Controls.Add(Me.ilBlocks)
        Me.Controls.Add(Me.ilWings)
        Me.Controls.Add(Me.BG1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPGSetArrangerType"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BG1 As DControls.SNButtonGroup
    Friend WithEvents ilWings As DControls.InputLabel
    Friend WithEvents ilBlocks As DControls.InputLabel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
