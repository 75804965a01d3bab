<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgGeometricCorrection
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
        Me.lbEdgeTop = New DControls.InputLabel()
        Me.lbEdgeRight = New DControls.InputLabel()
        Me.lbEdgeBottom = New DControls.InputLabel()
        Me.lbEdgeLeft = New DControls.InputLabel()
        Me.SimpleLine1 = New DControls.SimpleLine()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbWaterScreen = New DControls.InputLabel()
        Me.lbWaterScreenEdge = New DControls.InputLabel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.Picking = New Depence_2.TPerspectivePicking()
        Me.cbInvertH = New System.Windows.Forms.CheckBox()
        Me.cbInvertV = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'lbEdgeTop
        '
        Me.lbEdgeTop.AllowChangeValueMouseUpDown = True
        Me.lbEdgeTop.AllowInputAfterDoubleClick = True
        Me.lbEdgeTop.Caption = "Text"
        Me.lbEdgeTop.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.lbEdgeTop.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.lbEdgeTop.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.lbEdgeTop.DecimalPlaces = 0
        Me.lbEdgeTop.Default_Unit_Imperial = """"
        Me.lbEdgeTop.Default_Unit_Metric = "cm"
        Me.lbEdgeTop.HideCaption = True
        Me.lbEdgeTop.Increment = 1.0!
        Me.lbEdgeTop.IncrementLarge = 10.0!
        Me.lbEdgeTop.Indeterminate = False
        Me.lbEdgeTop.InternalSize = Globals.InternalSize.StandardMedium
        Me.lbEdgeTop.Location = New System.Drawing.Point(145, 13)
        Me.lbEdgeTop.MaxValue = 100.0!
        Me.lbEdgeTop.MinValue = 0!
        Me.lbEdgeTop.Name = "lbEdgeTop"
        Me.lbEdgeTop.ShowValueOnDisable = True
        Me.lbEdgeTop.Size = New System.Drawing.Size(44, 17)
        Me.lbEdgeTop.TabIndex = 1
        Me.lbEdgeTop.Tag = "0"
        Me.lbEdgeTop.UnderlineValue = True
        Me.lbEdgeTop.UnitText = "%"
        Me.lbEdgeTop.UseMeasurement = False
        Me.lbEdgeTop.UserDrawText = False
        Me.lbEdgeTop.UserText = ""
        Me.lbEdgeTop.Value = 0R
        Me.lbEdgeTop.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.lbEdgeTop.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.lbEdgeTop.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbEdgeTop.ValueForeColor = System.Drawing.SystemColors.Highlight
        '
        'lbEdgeRight
        '
        Me.lbEdgeRight.AllowChangeValueMouseUpDown = True
        Me.lbEdgeRight.AllowInputAfterDoubleClick = True
        Me.lbEdgeRight.Caption = "Text"
        Me.lbEdgeRight.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.lbEdgeRight.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.lbEdgeRight.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.lbEdgeRight.DecimalPlaces = 0
        Me.lbEdgeRight.Default_Unit_Imperial = """"
        Me.lbEdgeRight.Default_Unit_Metric = "cm"
        Me.lbEdgeRight.HideCaption = True
        Me.lbEdgeRight.Increment = 1.0!
        Me.lbEdgeRight.IncrementLarge = 10.0!
        Me.lbEdgeRight.Indeterminate = False
        Me.lbEdgeRight.InternalSize = Globals.InternalSize.StandardMedium
        Me.lbEdgeRight.Location = New System.Drawing.Point(277, 102)
        Me.lbEdgeRight.MaxValue = 100.0!
        Me.lbEdgeRight.MinValue = 0!
        Me.lbEdgeRight.Name = "lbEdgeRight"
        Me.lbEdgeRight.ShowValueOnDisable = True
        Me.lbEdgeRight.Size = New System.Drawing.Size(44, 17)
        Me.lbEdgeRight.TabIndex = 2
        Me.lbEdgeRight.Tag = "1"
        Me.lbEdgeRight.UnderlineValue = True
        Me.lbEdgeRight.UnitText = "%"
        Me.lbEdgeRight.UseMeasurement = False
        Me.lbEdgeRight.UserDrawText = False
        Me.lbEdgeRight.UserText = ""
        Me.lbEdgeRight.Value = 0R
        Me.lbEdgeRight.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.lbEdgeRight.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.lbEdgeRight.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbEdgeRight.ValueForeColor = System.Drawing.SystemColors.Highlight
        '
        'lbEdgeBottom
        '
        Me.lbEdgeBottom.AllowChangeValueMouseUpDown = True
        Me.lbEdgeBottom.AllowInputAfterDoubleClick = True
        Me.lbEdgeBottom.Caption = "Text"
        Me.lbEdgeBottom.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.lbEdgeBottom.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.lbEdgeBottom.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.lbEdgeBottom.DecimalPlaces = 0
        Me.lbEdgeBottom.Default_Unit_Imperial = """"
        Me.lbEdgeBottom.Default_Unit_Metric = "cm"
        Me.lbEdgeBottom.HideCaption = True
        Me.lbEdgeBottom.Increment = 1.0!
        Me.lbEdgeBottom.IncrementLarge = 10.0!
        Me.lbEdgeBottom.Indeterminate = False
        Me.lbEdgeBottom.InternalSize = Globals.InternalSize.StandardMedium
        Me.lbEdgeBottom.Location = New System.Drawing.Point(145, 192)
        Me.lbEdgeBottom.MaxValue = 100.0!
        Me.lbEdgeBottom.MinValue = 0!
        Me.lbEdgeBottom.Name = "lbEdgeBottom"
        Me.lbEdgeBottom.ShowValueOnDisable = True
        Me.lbEdgeBottom.Size = New System.Drawing.Size(44, 17)
        Me.lbEdgeBottom.TabIndex = 3
        Me.lbEdgeBottom.Tag = "2"
        Me.lbEdgeBottom.UnderlineValue = True
        Me.lbEdgeBottom.UnitText = "%"
        Me.lbEdgeBottom.UseMeasurement = False
        Me.lbEdgeBottom.UserDrawText = False
        Me.lbEdgeBottom.UserText = ""
        Me.lbEdgeBottom.Value = 0R
        Me.lbEdgeBottom.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.lbEdgeBottom.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.lbEdgeBottom.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbEdgeBottom.ValueForeColor = System.Drawing.SystemColors.Highlight
        '
        'lbEdgeLeft
        '
        Me.lbEdgeLeft.AllowChangeValueMouseUpDown = True
        Me.lbEdgeLeft.AllowInputAfterDoubleClick = True
        Me.lbEdgeLeft.Caption = "Text"
        Me.lbEdgeLeft.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.lbEdgeLeft.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.lbEdgeLeft.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.lbEdgeLeft.DecimalPlaces = 0
        Me.lbEdgeLeft.Default_Unit_Imperial = """"
        Me.lbEdgeLeft.Default_Unit_Metric = "cm"
        Me.lbEdgeLeft.HideCaption = True
        Me.lbEdgeLeft.Increment = 1.0!
        Me.lbEdgeLeft.IncrementLarge = 10.0!
        Me.lbEdgeLeft.Indeterminate = False
        Me.lbEdgeLeft.InternalSize = Globals.InternalSize.StandardMedium
        Me.lbEdgeLeft.Location = New System.Drawing.Point(20, 102)
        Me.lbEdgeLeft.MaxValue = 100.0!
        Me.lbEdgeLeft.MinValue = 0!
        Me.lbEdgeLeft.Name = "lbEdgeLeft"
        Me.lbEdgeLeft.ShowValueOnDisable = True
        Me.lbEdgeLeft.Size = New System.Drawing.Size(44, 17)
        Me.lbEdgeLeft.TabIndex = 4
        Me.lbEdgeLeft.Tag = "3"
        Me.lbEdgeLeft.UnderlineValue = True
        Me.lbEdgeLeft.UnitText = "%"
        Me.lbEdgeLeft.UseMeasurement = False
        Me.lbEdgeLeft.UserDrawText = False
        Me.lbEdgeLeft.UserText = ""
        Me.lbEdgeLeft.Value = 0R
        Me.lbEdgeLeft.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.lbEdgeLeft.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.lbEdgeLeft.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbEdgeLeft.ValueForeColor = System.Drawing.SystemColors.Highlight
        '
        'SimpleLine1
        '
        Me.SimpleLine1.BackColor = System.Drawing.Color.Transparent
        Me.SimpleLine1.FadeAmount = 0.0!
        Me.SimpleLine1.FadeIn = False
        Me.SimpleLine1.FadeOut = False
        Me.SimpleLine1.LineColor = System.Drawing.SystemColors.ControlDark
        Me.SimpleLine1.Location = New System.Drawing.Point(12, 221)
        Me.SimpleLine1.Name = "SimpleLine1"
        Me.SimpleLine1.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SimpleLine1.Shadow = True
        Me.SimpleLine1.ShadowColor = System.Drawing.SystemColors.ControlLight
        Me.SimpleLine1.ShadowOffsetX = 1.0!
        Me.SimpleLine1.ShadowOffsetY = 1.0!
        Me.SimpleLine1.Size = New System.Drawing.Size(327, 13)
        Me.SimpleLine1.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 241)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 17)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Waterscreen Mask: "
        '
        'lbWaterScreen
        '
        Me.lbWaterScreen.AllowChangeValueMouseUpDown = True
        Me.lbWaterScreen.AllowInputAfterDoubleClick = True
        Me.lbWaterScreen.Caption = "Text"
        Me.lbWaterScreen.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.lbWaterScreen.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.lbWaterScreen.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.lbWaterScreen.DecimalPlaces = 0
        Me.lbWaterScreen.Default_Unit_Imperial = """"
        Me.lbWaterScreen.Default_Unit_Metric = "cm"
        Me.lbWaterScreen.HideCaption = True
        Me.lbWaterScreen.Increment = 1.0!
        Me.lbWaterScreen.IncrementLarge = 10.0!
        Me.lbWaterScreen.Indeterminate = False
        Me.lbWaterScreen.InternalSize = Globals.InternalSize.StandardMedium
        Me.lbWaterScreen.Location = New System.Drawing.Point(118, 241)
        Me.lbWaterScreen.MaxValue = 100.0!
        Me.lbWaterScreen.MinValue = 0!
        Me.lbWaterScreen.Name = "lbWaterScreen"
        Me.lbWaterScreen.ShowValueOnDisable = True
        Me.lbWaterScreen.Size = New System.Drawing.Size(44, 17)
        Me.lbWaterScreen.TabIndex = 7
        Me.lbWaterScreen.UnderlineValue = True
        Me.lbWaterScreen.UnitText = "%"
        Me.lbWaterScreen.UseMeasurement = False
        Me.lbWaterScreen.UserDrawText = False
        Me.lbWaterScreen.UserText = ""
        Me.lbWaterScreen.Value = 0R
        Me.lbWaterScreen.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.lbWaterScreen.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.lbWaterScreen.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbWaterScreen.ValueForeColor = System.Drawing.SystemColors.Highlight
        '
        'lbWaterScreenEdge
        '
        Me.lbWaterScreenEdge.AllowChangeValueMouseUpDown = True
        Me.lbWaterScreenEdge.AllowInputAfterDoubleClick = True
        Me.lbWaterScreenEdge.Caption = "Text"
        Me.lbWaterScreenEdge.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.lbWaterScreenEdge.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.lbWaterScreenEdge.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.lbWaterScreenEdge.DecimalPlaces = 0
        Me.lbWaterScreenEdge.Default_Unit_Imperial = """"
        Me.lbWaterScreenEdge.Default_Unit_Metric = "cm"
        Me.lbWaterScreenEdge.HideCaption = True
        Me.lbWaterScreenEdge.Increment = 1.0!
        Me.lbWaterScreenEdge.IncrementLarge = 10.0!
        Me.lbWaterScreenEdge.Indeterminate = False
        Me.lbWaterScreenEdge.InternalSize = Globals.InternalSize.StandardMedium
        Me.lbWaterScreenEdge.Location = New System.Drawing.Point(118, 266)
        Me.lbWaterScreenEdge.MaxValue = 100.0!
        Me.lbWaterScreenEdge.MinValue = 0!
        Me.lbWaterScreenEdge.Name = "lbWaterScreenEdge"
        Me.lbWaterScreenEdge.ShowValueOnDisable = True
        Me.lbWaterScreenEdge.Size = New System.Drawing.Size(44, 17)
        Me.lbWaterScreenEdge.TabIndex = 9
        Me.lbWaterScreenEdge.UnderlineValue = True
        Me.lbWaterScreenEdge.UnitText = "%"
        Me.lbWaterScreenEdge.UseMeasurement = False
        Me.lbWaterScreenEdge.UserDrawText = False
        Me.lbWaterScreenEdge.UserText = ""
        Me.lbWaterScreenEdge.Value = 0R
        Me.lbWaterScreenEdge.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.lbWaterScreenEdge.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.lbWaterScreenEdge.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbWaterScreenEdge.ValueForeColor = System.Drawing.SystemColors.Highlight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 266)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 17)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Mask Edge: "
        '
        'btnReset
        '
        Me.btnReset.Location = New System.Drawing.Point(12, 7)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(61, 23)
        Me.btnReset.TabIndex = 10
        Me.btnReset.Text = "Reset all"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'Picking
        '
        Me.Picking.BackColor = System.Drawing.SystemColors.Control
        Me.Picking.BackgroundLinesColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.Picking.Location = New System.Drawing.Point(71, 36)
        Me.Picking.Name = "Picking"
        Me.Picking.Size = New System.Drawing.Size(200, 150)
        Me.Picking.TabIndex = 0
        '
        'cbInvertH
        '
        Me.cbInvertH.Location = New System.Drawing.Point(205, 241)
        Me.cbInvertH.Name = "cbInvertH"
        Me.cbInvertH.Size = New System.Drawing.Size(125, 17)
        Me.cbInvertH.TabIndex = 11
        Me.cbInvertH.Text = "Invert Horizontal"
        Me.cbInvertH.UseVisualStyleBackColor = True
        '
        'cbInvertV
        '
        Me.cbInvertV.Location = New System.Drawing.Point(205, 265)
        Me.cbInvertV.Name = "cbInvertV"
        Me.cbInvertV.Size = New System.Drawing.Size(113, 17)
        Me.cbInvertV.TabIndex = 12
        Me.cbInvertV.Text = "Invert Vertical"
        Me.cbInvertV.UseVisualStyleBackColor = True
        '
        'dlgGeometricCorrection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(351, 299)
        Me.Controls.Add(Me.cbInvertV)
        Me.Controls.Add(Me.cbInvertH)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.lbWaterScreenEdge)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lbWaterScreen)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.SimpleLine1)
        Me.Controls.Add(Me.lbEdgeLeft)
        Me.Controls.Add(Me.lbEdgeBottom)
        Me.Controls.Add(Me.lbEdgeRight)
        Me.Controls.Add(Me.lbEdgeTop)
        Me.Controls.Add(Me.Picking)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgGeometricCorrection"
        Me.Text = "Projection Settings"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Picking As TPerspectivePicking
    Friend WithEvents lbEdgeTop As DControls.InputLabel
    Friend WithEvents lbEdgeRight As DControls.InputLabel
    Friend WithEvents lbEdgeBottom As DControls.InputLabel
    Friend WithEvents lbEdgeLeft As DControls.InputLabel
    Friend WithEvents SimpleLine1 As DControls.SimpleLine
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbWaterScreen As DControls.InputLabel
    Friend WithEvents lbWaterScreenEdge As DControls.InputLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents cbInvertH As CheckBox
    Friend WithEvents cbInvertV As CheckBox
End Class
