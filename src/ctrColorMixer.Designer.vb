<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctrColorMixer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ctrColorMixer))
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.ilBlue = New DControls.InputLabel()
        Me.picResultColor = New System.Windows.Forms.PictureBox()
        Me.ilGreen = New DControls.InputLabel()
        Me.ilRed = New DControls.InputLabel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ColorSlider2 = New DControls.ColorSlider()
        Me.ColorSlider1 = New DControls.ColorSlider()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ColorGridTable1 = New DControls.ColorGridTable()
        Me.ColorPickerHSV1 = New Depence_2.ColorPickerHSV()
        Me.CtrSubSelector1 = New Depence_2.ctrSubSelector()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.picResultColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.ColorSlider2)
        Me.Panel2.Controls.Add(Me.ColorSlider1)
        Me.Panel2.Controls.Add(Me.Panel1)
        Me.Panel2.Controls.Add(Me.ColorPickerHSV1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(343, 197)
        Me.Panel2.TabIndex = 2
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 130)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(343, 34)
        Me.Panel3.TabIndex = 1
        '
        'ilBlue
        '
        Me.ilBlue.AllowChangeValueMouseUpDown = True
        Me.ilBlue.AllowInputAfterDoubleClick = True
        Me.ilBlue.Caption = "Blue"
        Me.ilBlue.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.ilBlue.CaptionForeColor = System.Drawing.Color.Blue
        Me.ilBlue.CaptionVerticalAlignment = System.Drawing.StringAlignment.Center
        Me.ilBlue.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.ilBlue.DecimalPlaces = 0
        Me.ilBlue.Default_Unit_Imperial = Global.Microsoft.VisualBasic.ChrW(34)
        Me.ilBlue.Default_Unit_Metric = "cm"
        Me.ilBlue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ilBlue.HideCaption = False
        Me.ilBlue.Increment = 1.0!
        Me.ilBlue.IncrementLarge = 10.0!
        Me.ilBlue.Indeterminate = False
        Me.ilBlue.InternalSize = CType(2, Globals.InternalSize)
        Me.ilBlue.Location = New System.Drawing.Point(258, 3)
        Me.ilBlue.MaxValue = 255!
        Me.ilBlue.MinValue = 0!
        Me.ilBlue.Name = "ilBlue"
        Me.ilBlue.ShowValueOnDisable = True
        Me.ilBlue.Size = New System.Drawing.Size(82, 28)
        Me.ilBlue.TabIndex = 1
        Me.ilBlue.UnderlineValue = True
        Me.ilBlue.UnitText = ""
        Me.ilBlue.UseMeasurement = False
        Me.ilBlue.UserDrawText = False
        Me.ilBlue.UserText = ""
        Me.ilBlue.Value = 0.0R
        Me.ilBlue.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.ilBlue.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.ilBlue.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ilBlue.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.ilBlue.ValueOffset = 0.0!
        Me.ilBlue.ValueVerticalAlignment = System.Drawing.StringAlignment.Center
        '
        'picResultColor
        '
        Me.picResultColor.BackColor = System.Drawing.Color.Black
        Me.picResultColor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picResultColor.Location = New System.Drawing.Point(3, 3)
        Me.picResultColor.Name = "picResultColor"
        Me.picResultColor.Size = New System.Drawing.Size(79, 28)
        Me.picResultColor.TabIndex = 0
        Me.picResultColor.TabStop = False
        '
        'ilGreen
        '
        Me.ilGreen.AllowChangeValueMouseUpDown = True
        Me.ilGreen.AllowInputAfterDoubleClick = True
        Me.ilGreen.Caption = "Green"
        Me.ilGreen.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.ilGreen.CaptionForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ilGreen.CaptionVerticalAlignment = System.Drawing.StringAlignment.Center
        Me.ilGreen.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.ilGreen.DecimalPlaces = 0
        Me.ilGreen.Default_Unit_Imperial = Global.Microsoft.VisualBasic.ChrW(34)
        Me.ilGreen.Default_Unit_Metric = "cm"
        Me.ilGreen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ilGreen.HideCaption = False
        Me.ilGreen.Increment = 1.0!
        Me.ilGreen.IncrementLarge = 10.0!
        Me.ilGreen.Indeterminate = False
        Me.ilGreen.InternalSize = CType(2, Globals.InternalSize)
        Me.ilGreen.Location = New System.Drawing.Point(173, 3)
        Me.ilGreen.MaxValue = 255!
        Me.ilGreen.MinValue = 0!
        Me.ilGreen.Name = "ilGreen"
        Me.ilGreen.ShowValueOnDisable = True
        Me.ilGreen.Size = New System.Drawing.Size(79, 28)
        Me.ilGreen.TabIndex = 1
        Me.ilGreen.UnderlineValue = True
        Me.ilGreen.UnitText = ""
        Me.ilGreen.UseMeasurement = False
        Me.ilGreen.UserDrawText = False
        Me.ilGreen.UserText = ""
        Me.ilGreen.Value = 0.0R
        Me.ilGreen.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.ilGreen.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.ilGreen.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ilGreen.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.ilGreen.ValueOffset = 0.0!
        Me.ilGreen.ValueVerticalAlignment = System.Drawing.StringAlignment.Center
        '
        'ilRed
        '
        Me.ilRed.AllowChangeValueMouseUpDown = True
        Me.ilRed.AllowInputAfterDoubleClick = True
        Me.ilRed.Caption = "Red"
        Me.ilRed.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.ilRed.CaptionForeColor = System.Drawing.Color.Red
        Me.ilRed.CaptionVerticalAlignment = System.Drawing.StringAlignment.Center
        Me.ilRed.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.ilRed.DecimalPlaces = 0
        Me.ilRed.Default_Unit_Imperial = Global.Microsoft.VisualBasic.ChrW(34)
        Me.ilRed.Default_Unit_Metric = "cm"
        Me.ilRed.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ilRed.HideCaption = False
        Me.ilRed.Increment = 1.0!
        Me.ilRed.IncrementLarge = 10.0!
        Me.ilRed.Indeterminate = False
        Me.ilRed.InternalSize = CType(2, Globals.InternalSize)
        Me.ilRed.Location = New System.Drawing.Point(88, 3)
        Me.ilRed.MaxValue = 255!
        Me.ilRed.MinValue = 0!
        Me.ilRed.Name = "ilRed"
        Me.ilRed.ShowValueOnDisable = True
        Me.ilRed.Size = New System.Drawing.Size(79, 28)
        Me.ilRed.TabIndex = 1
        Me.ilRed.UnderlineValue = True
        Me.ilRed.UnitText = ""
        Me.ilRed.UseMeasurement = False
        Me.ilRed.UserDrawText = False
        Me.ilRed.UserText = ""
        Me.ilRed.Value = 0.0R
        Me.ilRed.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.ilRed.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.ilRed.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ilRed.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.ilRed.ValueOffset = 0.0!
        Me.ilRed.ValueVerticalAlignment = System.Drawing.StringAlignment.Center
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.Location = New System.Drawing.Point(305, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Mix"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label2.UseCompatibleTextRendering = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Location = New System.Drawing.Point(266, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 15)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Bright"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label1.UseCompatibleTextRendering = True
        '
        'ColorSlider2
        '
        Me.ColorSlider2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ColorSlider2.EndColor = System.Drawing.Color.Gray
        Me.ColorSlider2.Location = New System.Drawing.Point(309, 25)
        Me.ColorSlider2.Name = "ColorSlider2"
        Me.ColorSlider2.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.ColorSlider2.PinColor = System.Drawing.SystemColors.Highlight
        Me.ColorSlider2.PinHeight = 8
        Me.ColorSlider2.Size = New System.Drawing.Size(29, 99)
        Me.ColorSlider2.StartColor = System.Drawing.Color.Gray
        Me.ColorSlider2.TabIndex = 3
        Me.ColorSlider2.Value = CType(255, Byte)
        '
        'ColorSlider1
        '
        Me.ColorSlider1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ColorSlider1.EndColor = System.Drawing.Color.White
        Me.ColorSlider1.Location = New System.Drawing.Point(269, 25)
        Me.ColorSlider1.Name = "ColorSlider1"
        Me.ColorSlider1.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.ColorSlider1.PinColor = System.Drawing.SystemColors.Highlight
        Me.ColorSlider1.PinHeight = 8
        Me.ColorSlider1.Size = New System.Drawing.Size(29, 99)
        Me.ColorSlider1.StartColor = System.Drawing.Color.Black
        Me.ColorSlider1.TabIndex = 3
        Me.ColorSlider1.Value = CType(255, Byte)
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ColorGridTable1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 164)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(343, 33)
        Me.Panel1.TabIndex = 2
        '
        'ColorGridTable1
        '
        Me.ColorGridTable1.AllowDrop = True
        Me.ColorGridTable1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ColorGridTable1.Location = New System.Drawing.Point(0, 0)
        Me.ColorGridTable1.Name = "ColorGridTable1"
        Me.ColorGridTable1.NumCellsX = 10
        Me.ColorGridTable1.NumCellsY = 2
        Me.ColorGridTable1.Size = New System.Drawing.Size(343, 33)
        Me.ColorGridTable1.TabIndex = 1
        '
        'ColorPickerHSV1
        '
        Me.ColorPickerHSV1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ColorPickerHSV1.BackgroundImage = CType(resources.GetObject("ColorPickerHSV1.BackgroundImage"), System.Drawing.Image)
        Me.ColorPickerHSV1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ColorPickerHSV1.Cursor = System.Windows.Forms.Cursors.Default
        Me.ColorPickerHSV1.Location = New System.Drawing.Point(3, 3)
        Me.ColorPickerHSV1.Name = "ColorPickerHSV1"
        Me.ColorPickerHSV1.Size = New System.Drawing.Size(257, 121)
        Me.ColorPickerHSV1.TabIndex = 0
        '
        'CtrSubSelector1
        '
        Me.CtrSubSelector1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.CtrSubSelector1.Location = New System.Drawing.Point(0, 197)
        Me.CtrSubSelector1.Name = "CtrSubSelector1"
        Me.CtrSubSelector1.Size = New System.Drawing.Size(343, 36)
        Me.CtrSubSelector1.TabIndex = 3
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.ilBlue, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.picResultColor, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ilGreen, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ilRed, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(343, 34)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'ctrColorMixer
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScroll = True
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.CtrSubSelector1)
        Me.DoubleBuffered = True
        Me.Name = "ctrColorMixer"
        Me.Size = New System.Drawing.Size(343, 233)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        CType(Me.picResultColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ColorGridTable1 As DControls.ColorGridTable
    Friend WithEvents ilBlue As DControls.InputLabel
    Friend WithEvents ilGreen As DControls.InputLabel
    Friend WithEvents ilRed As DControls.InputLabel
    Friend WithEvents picResultColor As PictureBox
    Friend WithEvents Panel2 As Panel
    Friend WithEvents ColorPickerHSV1 As ColorPickerHSV
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents ColorSlider2 As DControls.ColorSlider
    Friend WithEvents ColorSlider1 As DControls.ColorSlider
    Friend WithEvents Label2 As Label
    Friend WithEvents CtrSubSelector1 As ctrSubSelector
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
End Class
