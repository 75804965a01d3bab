<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPhotometricDialog
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Dim ChartArea4 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend4 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series7 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series8 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btnAdd = New System.Windows.Forms.ToolStripButton
        Me.btnDelete = New System.Windows.Forms.ToolStripButton
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.edMaxCD = New DControls.InputLabel
        Me.edFieldAngle = New DControls.InputLabel
        Me.Label1 = New System.Windows.Forms.Label
        Me.edBeamAngle = New DControls.InputLabel
        Me.Button1 = New System.Windows.Forms.Button
        Me.SnPropertyGrid1 = New Depence_2.SNPropertyGrid
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ListBox1)
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(171, 438)
        Me.Panel1.TabIndex = 6
        '
        'ListBox1
        '
        Me.ListBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(0, 25)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(171, 413)
        Me.ListBox1.TabIndex = 1
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAdd, Me.btnDelete})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(171, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnAdd
        '
        Me.btnAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAdd.Image = Global.Depence_2.My.Resources.Resources.Add_Icon_Bold
        Me.btnAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(23, 22)
        Me.btnAdd.Text = "ToolStripButton1"
        '
        'btnDelete
        '
        Me.btnDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDelete.Image = Global.Depence_2.My.Resources.Resources.delete
        Me.btnDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(23, 22)
        Me.btnDelete.Text = "ToolStripButton2"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.PictureBox1)
        Me.Panel2.Controls.Add(Me.Chart1)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.SnPropertyGrid1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(171, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(873, 438)
        Me.Panel2.TabIndex = 7
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(321, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(128, 128)
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'Chart1
        '
        Me.Chart1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Chart1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Chart1.BorderSkin.BorderColor = System.Drawing.Color.DarkBlue
        ChartArea4.BackColor = System.Drawing.SystemColors.ControlDarkDark
        ChartArea4.BorderColor = System.Drawing.Color.White
        ChartArea4.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea4)
        Legend4.Enabled = False
        Legend4.Name = "Legend1"
        Me.Chart1.Legends.Add(Legend4)
        Me.Chart1.Location = New System.Drawing.Point(455, 12)
        Me.Chart1.Name = "Chart1"
        Series7.BackGradientStyle = System.Windows.Forms.DataVisualization.Charting.GradientStyle.VerticalCenter
        Series7.BackSecondaryColor = System.Drawing.Color.Cyan
        Series7.ChartArea = "ChartArea1"
        Series7.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Area
        Series7.Color = System.Drawing.SystemColors.Highlight
        Series7.Legend = "Legend1"
        Series7.Name = "Series1"
        Series8.ChartArea = "ChartArea1"
        Series8.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series8.Color = System.Drawing.Color.LightGray
        Series8.Legend = "Legend1"
        Series8.Name = "Series2"
        Me.Chart1.Series.Add(Series7)
        Me.Chart1.Series.Add(Series8)
        Me.Chart1.Size = New System.Drawing.Size(406, 414)
        Me.Chart1.TabIndex = 5
        Me.Chart1.Text = "Chart1"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.Panel4)
        Me.Panel3.Controls.Add(Me.Button1)
        Me.Panel3.Location = New System.Drawing.Point(9, 282)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(393, 149)
        Me.Panel3.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(241, 17)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(112, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Generate manually"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Button3)
        Me.Panel4.Controls.Add(Me.Button2)
        Me.Panel4.Controls.Add(Me.Label3)
        Me.Panel4.Controls.Add(Me.Label2)
        Me.Panel4.Controls.Add(Me.edMaxCD)
        Me.Panel4.Controls.Add(Me.edFieldAngle)
        Me.Panel4.Controls.Add(Me.Label1)
        Me.Panel4.Controls.Add(Me.edBeamAngle)
        Me.Panel4.Location = New System.Drawing.Point(200, 33)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(193, 107)
        Me.Panel4.TabIndex = 2
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(96, 69)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 35)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "Generate with Profile"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(15, 69)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 35)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "Generate Linear"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Max Intensity:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Field Angle:"
        '
        'edMaxCD
        '
        Me.edMaxCD.AllowChangeValueMouseUpDown = True
        Me.edMaxCD.AllowInputAfterDoubleClick = True
        Me.edMaxCD.Caption = "Text"
        Me.edMaxCD.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edMaxCD.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edMaxCD.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.edMaxCD.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edMaxCD.DecimalPlaces = 0
        Me.edMaxCD.Default_Unit_Imperial = """"
        Me.edMaxCD.Default_Unit_Metric = "cm"
        Me.edMaxCD.HideCaption = True
        Me.edMaxCD.Increment = 10.0!
        Me.edMaxCD.IncrementLarge = 100.0!
        Me.edMaxCD.Indeterminate = False
        Me.edMaxCD.InternalSize = Globals.InternalSize.Small
        Me.edMaxCD.Location = New System.Drawing.Point(101, 48)
        Me.edMaxCD.MaxValue = 10000000000.0!
        Me.edMaxCD.MinValue = 0.0!
        Me.edMaxCD.Name = "edMaxCD"
        Me.edMaxCD.ShowValueOnDisable = True
        Me.edMaxCD.Size = New System.Drawing.Size(78, 15)
        Me.edMaxCD.TabIndex = 0
        Me.edMaxCD.UnderlineValue = True
        Me.edMaxCD.UnitText = "cd"
        Me.edMaxCD.UseMeasurement = False
        Me.edMaxCD.UserDrawText = False
        Me.edMaxCD.UserText = ""
        Me.edMaxCD.Value = 5000.0R
        Me.edMaxCD.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edMaxCD.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.edMaxCD.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edMaxCD.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edMaxCD.ValueOffset = 0.0!
        Me.edMaxCD.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'edFieldAngle
        '
        Me.edFieldAngle.AllowChangeValueMouseUpDown = True
        Me.edFieldAngle.AllowInputAfterDoubleClick = True
        Me.edFieldAngle.Caption = "Text"
        Me.edFieldAngle.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edFieldAngle.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edFieldAngle.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.edFieldAngle.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edFieldAngle.DecimalPlaces = 0
        Me.edFieldAngle.Default_Unit_Imperial = """"
        Me.edFieldAngle.Default_Unit_Metric = "cm"
        Me.edFieldAngle.HideCaption = True
        Me.edFieldAngle.Increment = 1.0!
        Me.edFieldAngle.IncrementLarge = 10.0!
        Me.edFieldAngle.Indeterminate = False
        Me.edFieldAngle.InternalSize = Globals.InternalSize.Small
        Me.edFieldAngle.Location = New System.Drawing.Point(101, 27)
        Me.edFieldAngle.MaxValue = 180.0!
        Me.edFieldAngle.MinValue = 0.0!
        Me.edFieldAngle.Name = "edFieldAngle"
        Me.edFieldAngle.ShowValueOnDisable = True
        Me.edFieldAngle.Size = New System.Drawing.Size(78, 15)
        Me.edFieldAngle.TabIndex = 0
        Me.edFieldAngle.UnderlineValue = True
        Me.edFieldAngle.UnitText = "°"
        Me.edFieldAngle.UseMeasurement = False
        Me.edFieldAngle.UserDrawText = False
        Me.edFieldAngle.UserText = ""
        Me.edFieldAngle.Value = 30.0R
        Me.edFieldAngle.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edFieldAngle.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.edFieldAngle.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edFieldAngle.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edFieldAngle.ValueOffset = 0.0!
        Me.edFieldAngle.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Beam Angle:"
        '
        'edBeamAngle
        '
        Me.edBeamAngle.AllowChangeValueMouseUpDown = True
        Me.edBeamAngle.AllowInputAfterDoubleClick = True
        Me.edBeamAngle.Caption = "Text"
        Me.edBeamAngle.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edBeamAngle.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edBeamAngle.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.edBeamAngle.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edBeamAngle.DecimalPlaces = 0
        Me.edBeamAngle.Default_Unit_Imperial = """"
        Me.edBeamAngle.Default_Unit_Metric = "cm"
        Me.edBeamAngle.HideCaption = True
        Me.edBeamAngle.Increment = 1.0!
        Me.edBeamAngle.IncrementLarge = 10.0!
        Me.edBeamAngle.Indeterminate = False
        Me.edBeamAngle.InternalSize = Globals.InternalSize.Small
        Me.edBeamAngle.Location = New System.Drawing.Point(101, 5)
        Me.edBeamAngle.MaxValue = 180.0!
        Me.edBeamAngle.MinValue = 0.0!
        Me.edBeamAngle.Name = "edBeamAngle"
        Me.edBeamAngle.ShowValueOnDisable = True
        Me.edBeamAngle.Size = New System.Drawing.Size(78, 15)
        Me.edBeamAngle.TabIndex = 0
        Me.edBeamAngle.UnderlineValue = True
        Me.edBeamAngle.UnitText = "°"
        Me.edBeamAngle.UseMeasurement = False
        Me.edBeamAngle.UserDrawText = False
        Me.edBeamAngle.UserText = ""
        Me.edBeamAngle.Value = 25.0R
        Me.edBeamAngle.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edBeamAngle.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.edBeamAngle.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edBeamAngle.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edBeamAngle.ValueOffset = 0.0!
        Me.edBeamAngle.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(13, 52)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(169, 44)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Import IES File..."
        Me.Button1.UseVisualStyleBackColor = True
        '
        'SnPropertyGrid1
        '
        Me.SnPropertyGrid1.AllowDrop = True
        Me.SnPropertyGrid1.Location = New System.Drawing.Point(9, 12)
        Me.SnPropertyGrid1.Name = "SnPropertyGrid1"
        Me.SnPropertyGrid1.Size = New System.Drawing.Size(306, 264)
        Me.SnPropertyGrid1.TabIndex = 3
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(171, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(3, 438)
        Me.Splitter1.TabIndex = 8
        Me.Splitter1.TabStop = False
        '
        'frmPhotometricDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1044, 438)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.IsMdiContainer = True
        Me.Name = "frmPhotometricDialog"
        Me.Text = "Photometric Settings"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents SnPropertyGrid1 As Depence_2.SNPropertyGrid
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents edMaxCD As DControls.InputLabel
    Friend WithEvents edFieldAngle As DControls.InputLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents edBeamAngle As DControls.InputLabel
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
End Class
