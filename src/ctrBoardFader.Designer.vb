<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctrBoardFader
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
        Me.InputLabel1 = New DControls.InputLabel()
        Me.VerticalFader1 = New DControls.VerticalFader()
        Me.SuspendLayout()
        '
        'InputLabel1
        '
        Me.InputLabel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InputLabel1.Caption = ""
        Me.InputLabel1.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.InputLabel1.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.InputLabel1.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.InputLabel1.DecimalPlaces = 1
        Me.InputLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputLabel1.HideCaption = True
        Me.InputLabel1.Increment = 0.5!
        Me.InputLabel1.IncrementLarge = 10.0!
        Me.InputLabel1.Indeterminate = False
        Me.InputLabel1.InternalSize = Globals.InternalSize.CM
        Me.InputLabel1.Location = New System.Drawing.Point(0, 0)
        Me.InputLabel1.MaxValue = 100.0!
        Me.InputLabel1.MinValue = 0.0!
        Me.InputLabel1.Name = "InputLabel1"
        Me.InputLabel1.ShowValueOnDisable = True
        Me.InputLabel1.Size = New System.Drawing.Size(41, 15)
        Me.InputLabel1.TabIndex = 1
        Me.InputLabel1.UnderlineValue = False
        Me.InputLabel1.UnitText = "%"
        Me.InputLabel1.UseMeasurement = False
        Me.InputLabel1.Value = 0.0R
        Me.InputLabel1.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.InputLabel1.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.InputLabel1.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputLabel1.ValueForeColor = System.Drawing.SystemColors.Highlight
        '
        'VerticalFader1
        '
        Me.VerticalFader1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.VerticalFader1.FaderBackgrounImage = Nothing
        Me.VerticalFader1.Knob_Height = 32
        Me.VerticalFader1.Knob_Image = Global.Depence_2.My.Resources.Resources.Ruler_glow
        Me.VerticalFader1.Knob_Width = 25
        Me.VerticalFader1.Location = New System.Drawing.Point(0, 15)
        Me.VerticalFader1.Name = "VerticalFader1"
        Me.VerticalFader1.Size = New System.Drawing.Size(41, 199)
        Me.VerticalFader1.TabIndex = 0
        Me.VerticalFader1.Value = 0.0!
        Me.VerticalFader1.VerticalText = ""
        '
        'ctrBoardFader
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.VerticalFader1)
        Me.Controls.Add(Me.InputLabel1)
        Me.Name = "ctrBoardFader"
        Me.Size = New System.Drawing.Size(41, 214)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents VerticalFader1 As DControls.VerticalFader
    Friend WithEvents InputLabel1 As DControls.InputLabel

End Class
