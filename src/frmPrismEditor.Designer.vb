<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrismEditor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrismEditor))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnAddLED = New System.Windows.Forms.ToolStripButton()
        Me.btnDelete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.PrismEditor = New System.Windows.Forms.PictureBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.edOverlap = New DControls.InputLabel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.edBeamAdd = New DControls.InputLabel()
        Me.SimpleLine2 = New DControls.SimpleLine()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.CollapsePanel2 = New DControls.CollapsePanel()
        Me.cbFlipV = New System.Windows.Forms.CheckBox()
        Me.cbFlipX = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.InputLabel1 = New DControls.InputLabel()
        Me.cbSame = New System.Windows.Forms.CheckBox()
        Me.CollapsePanel1 = New DControls.CollapsePanel()
        Me.edMat_RowPitch = New DControls.InputLabel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.edMat_ColPitch = New DControls.InputLabel()
        Me.edMat_Rows = New DControls.InputLabel()
        Me.edMat_Cols = New DControls.InputLabel()
        Me.CollapsePanel3 = New DControls.CollapsePanel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.edStopCircle = New DControls.InputLabel()
        Me.edStartCircle = New DControls.InputLabel()
        Me.edRadiusCircle = New DControls.InputLabel()
        Me.SimpleLine1 = New DControls.SimpleLine()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cbKscope = New System.Windows.Forms.CheckBox()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.PrismEditor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.CollapsePanel2.SuspendLayout()
        Me.CollapsePanel1.SuspendLayout()
        Me.CollapsePanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAddLED, Me.btnDelete, Me.ToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(830, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnAddLED
        '
        Me.btnAddLED.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAddLED.Image = Global.Depence_2.My.Resources.Resources.Add_Icon_Bold
        Me.btnAddLED.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAddLED.Name = "btnAddLED"
        Me.btnAddLED.Size = New System.Drawing.Size(23, 22)
        Me.btnAddLED.Text = "ToolStripButton1"
        '
        'btnDelete
        '
        Me.btnDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDelete.Image = Global.Depence_2.My.Resources.Resources.Depence_2_Icons_Delete
        Me.btnDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(23, 22)
        Me.btnDelete.Text = "ToolStripButton1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(53, 22)
        Me.ToolStripButton1.Text = "Clear all"
        '
        'PrismEditor
        '
        Me.PrismEditor.Location = New System.Drawing.Point(12, 28)
        Me.PrismEditor.Name = "PrismEditor"
        Me.PrismEditor.Size = New System.Drawing.Size(350, 350)
        Me.PrismEditor.TabIndex = 2
        Me.PrismEditor.TabStop = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(687, 85)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(118, 25)
        Me.Button1.TabIndex = 5
        Me.Button1.Tag = "2"
        Me.Button1.Text = "2 facettes"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(687, 116)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(118, 25)
        Me.Button2.TabIndex = 5
        Me.Button2.Tag = "3"
        Me.Button2.Text = "3 facettes"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(687, 147)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(118, 25)
        Me.Button3.TabIndex = 5
        Me.Button3.Tag = "4"
        Me.Button3.Text = "4 facettes"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(687, 178)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(118, 25)
        Me.Button4.TabIndex = 5
        Me.Button4.Tag = "5"
        Me.Button4.Text = "5 facettes"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(687, 209)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(118, 25)
        Me.Button5.TabIndex = 5
        Me.Button5.Tag = "6"
        Me.Button5.Text = "6 facettes"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(687, 240)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(118, 25)
        Me.Button6.TabIndex = 5
        Me.Button6.Tag = "7"
        Me.Button6.Text = "7 facettes"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(687, 271)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(118, 25)
        Me.Button7.TabIndex = 5
        Me.Button7.Tag = "8"
        Me.Button7.Text = "8 facettes"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(680, 59)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 21)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Overlap:"
        '
        'edOverlap
        '
        Me.edOverlap.AllowChangeValueMouseUpDown = True
        Me.edOverlap.AllowInputAfterDoubleClick = True
        Me.edOverlap.Caption = ""
        Me.edOverlap.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edOverlap.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edOverlap.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.edOverlap.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edOverlap.DecimalPlaces = 0
        Me.edOverlap.Default_Unit_Imperial = """"
        Me.edOverlap.Default_Unit_Metric = "cm"
        Me.edOverlap.HideCaption = True
        Me.edOverlap.Increment = 1.0!
        Me.edOverlap.IncrementLarge = 10.0!
        Me.edOverlap.Indeterminate = False
        Me.edOverlap.InternalSize = Globals.InternalSize.Small
        Me.edOverlap.Location = New System.Drawing.Point(748, 57)
        Me.edOverlap.MaxValue = 100.0!
        Me.edOverlap.MinValue = 0.0!
        Me.edOverlap.Name = "edOverlap"
        Me.edOverlap.ShowValueOnDisable = True
        Me.edOverlap.Size = New System.Drawing.Size(57, 17)
        Me.edOverlap.TabIndex = 8
        Me.edOverlap.UnderlineValue = True
        Me.edOverlap.UnitText = "%"
        Me.edOverlap.UseMeasurement = False
        Me.edOverlap.UserDrawText = False
        Me.edOverlap.UserText = ""
        Me.edOverlap.Value = 60.0R
        Me.edOverlap.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edOverlap.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.edOverlap.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edOverlap.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edOverlap.ValueOffset = 0.0!
        Me.edOverlap.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(680, 316)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 21)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Beam Add:"
        '
        'edBeamAdd
        '
        Me.edBeamAdd.AllowChangeValueMouseUpDown = True
        Me.edBeamAdd.AllowInputAfterDoubleClick = True
        Me.edBeamAdd.Caption = ""
        Me.edBeamAdd.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edBeamAdd.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edBeamAdd.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.edBeamAdd.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edBeamAdd.DecimalPlaces = 0
        Me.edBeamAdd.Default_Unit_Imperial = """"
        Me.edBeamAdd.Default_Unit_Metric = "cm"
        Me.edBeamAdd.HideCaption = True
        Me.edBeamAdd.Increment = 1.0!
        Me.edBeamAdd.IncrementLarge = 10.0!
        Me.edBeamAdd.Indeterminate = False
        Me.edBeamAdd.InternalSize = Globals.InternalSize.Small
        Me.edBeamAdd.Location = New System.Drawing.Point(748, 316)
        Me.edBeamAdd.MaxValue = 1000000.0!
        Me.edBeamAdd.MinValue = 0.0!
        Me.edBeamAdd.Name = "edBeamAdd"
        Me.edBeamAdd.ShowValueOnDisable = True
        Me.edBeamAdd.Size = New System.Drawing.Size(57, 17)
        Me.edBeamAdd.TabIndex = 11
        Me.edBeamAdd.UnderlineValue = True
        Me.edBeamAdd.UnitText = "%"
        Me.edBeamAdd.UseMeasurement = False
        Me.edBeamAdd.UserDrawText = False
        Me.edBeamAdd.UserText = ""
        Me.edBeamAdd.Value = 50.0R
        Me.edBeamAdd.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edBeamAdd.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.edBeamAdd.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edBeamAdd.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edBeamAdd.ValueOffset = 0.0!
        Me.edBeamAdd.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'SimpleLine2
        '
        Me.SimpleLine2.BackColor = System.Drawing.Color.Transparent
        Me.SimpleLine2.FadeAmount = 0.0!
        Me.SimpleLine2.FadeIn = False
        Me.SimpleLine2.FadeOut = False
        Me.SimpleLine2.LineColor = System.Drawing.SystemColors.ControlLight
        Me.SimpleLine2.Location = New System.Drawing.Point(683, 302)
        Me.SimpleLine2.Name = "SimpleLine2"
        Me.SimpleLine2.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SimpleLine2.Shadow = True
        Me.SimpleLine2.ShadowColor = System.Drawing.SystemColors.ControlDark
        Me.SimpleLine2.ShadowOffsetX = 1.0!
        Me.SimpleLine2.ShadowOffsetY = 1.0!
        Me.SimpleLine2.Size = New System.Drawing.Size(135, 9)
        Me.SimpleLine2.TabIndex = 10
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.CollapsePanel2)
        Me.Panel1.Controls.Add(Me.CollapsePanel1)
        Me.Panel1.Controls.Add(Me.CollapsePanel3)
        Me.Panel1.Location = New System.Drawing.Point(368, 28)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(282, 350)
        Me.Panel1.TabIndex = 13
        '
        'CollapsePanel2
        '
        Me.CollapsePanel2.Collapsed = False
        Me.CollapsePanel2.Controls.Add(Me.cbFlipV)
        Me.CollapsePanel2.Controls.Add(Me.cbFlipX)
        Me.CollapsePanel2.Controls.Add(Me.Label1)
        Me.CollapsePanel2.Controls.Add(Me.InputLabel1)
        Me.CollapsePanel2.Controls.Add(Me.cbSame)
        Me.CollapsePanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.CollapsePanel2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CollapsePanel2.HeaderColorDown = System.Drawing.SystemColors.ControlDark
        Me.CollapsePanel2.HeaderColorUp = System.Drawing.SystemColors.ControlDark
        Me.CollapsePanel2.HeaderFontColor = System.Drawing.SystemColors.ControlText
        Me.CollapsePanel2.HeaderHeight = 15.0!
        Me.CollapsePanel2.HeaderText = "Prism Settings"
        Me.CollapsePanel2.Location = New System.Drawing.Point(0, 143)
        Me.CollapsePanel2.Name = "CollapsePanel2"
        Me.CollapsePanel2.Size = New System.Drawing.Size(282, 125)
        Me.CollapsePanel2.TabIndex = 4
        '
        'cbFlipV
        '
        Me.cbFlipV.AutoSize = True
        Me.cbFlipV.Location = New System.Drawing.Point(101, 77)
        Me.cbFlipV.Name = "cbFlipV"
        Me.cbFlipV.Size = New System.Drawing.Size(55, 17)
        Me.cbFlipV.TabIndex = 7
        Me.cbFlipV.Text = "Flip V"
        Me.cbFlipV.UseVisualStyleBackColor = True
        '
        'cbFlipX
        '
        Me.cbFlipX.AutoSize = True
        Me.cbFlipX.Location = New System.Drawing.Point(15, 77)
        Me.cbFlipX.Name = "cbFlipX"
        Me.cbFlipX.Size = New System.Drawing.Size(56, 17)
        Me.cbFlipX.TabIndex = 7
        Me.cbFlipX.Text = "Flip H"
        Me.cbFlipX.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 23)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Prism Size:"
        '
        'InputLabel1
        '
        Me.InputLabel1.AllowChangeValueMouseUpDown = True
        Me.InputLabel1.AllowInputAfterDoubleClick = True
        Me.InputLabel1.Caption = ""
        Me.InputLabel1.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.InputLabel1.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.InputLabel1.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.InputLabel1.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.InputLabel1.DecimalPlaces = 0
        Me.InputLabel1.Default_Unit_Imperial = """"
        Me.InputLabel1.Default_Unit_Metric = "cm"
        Me.InputLabel1.HideCaption = True
        Me.InputLabel1.Increment = 1.0!
        Me.InputLabel1.IncrementLarge = 10.0!
        Me.InputLabel1.Indeterminate = False
        Me.InputLabel1.InternalSize = Globals.InternalSize.Small
        Me.InputLabel1.Location = New System.Drawing.Point(80, 24)
        Me.InputLabel1.MaxValue = 500.0!
        Me.InputLabel1.MinValue = 1.0!
        Me.InputLabel1.Name = "InputLabel1"
        Me.InputLabel1.ShowValueOnDisable = True
        Me.InputLabel1.Size = New System.Drawing.Size(57, 17)
        Me.InputLabel1.TabIndex = 3
        Me.InputLabel1.UnderlineValue = True
        Me.InputLabel1.UnitText = " px"
        Me.InputLabel1.UseMeasurement = False
        Me.InputLabel1.UserDrawText = False
        Me.InputLabel1.UserText = ""
        Me.InputLabel1.Value = 1.0R
        Me.InputLabel1.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.InputLabel1.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.InputLabel1.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputLabel1.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.InputLabel1.ValueOffset = 0.0!
        Me.InputLabel1.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'cbSame
        '
        Me.cbSame.AutoSize = True
        Me.cbSame.Location = New System.Drawing.Point(15, 47)
        Me.cbSame.Name = "cbSame"
        Me.cbSame.Size = New System.Drawing.Size(76, 17)
        Me.cbSame.TabIndex = 6
        Me.cbSame.Text = "Same Size"
        Me.cbSame.UseVisualStyleBackColor = True
        '
        'CollapsePanel1
        '
        Me.CollapsePanel1.Collapsed = False
        Me.CollapsePanel1.Controls.Add(Me.edMat_RowPitch)
        Me.CollapsePanel1.Controls.Add(Me.Label4)
        Me.CollapsePanel1.Controls.Add(Me.Label8)
        Me.CollapsePanel1.Controls.Add(Me.edMat_ColPitch)
        Me.CollapsePanel1.Controls.Add(Me.edMat_Rows)
        Me.CollapsePanel1.Controls.Add(Me.edMat_Cols)
        Me.CollapsePanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CollapsePanel1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CollapsePanel1.HeaderColorDown = System.Drawing.SystemColors.ControlDark
        Me.CollapsePanel1.HeaderColorUp = System.Drawing.SystemColors.ControlDark
        Me.CollapsePanel1.HeaderFontColor = System.Drawing.SystemColors.ControlText
        Me.CollapsePanel1.HeaderHeight = 15.0!
        Me.CollapsePanel1.HeaderText = "Matrix Arrange"
        Me.CollapsePanel1.Location = New System.Drawing.Point(0, 73)
        Me.CollapsePanel1.Name = "CollapsePanel1"
        Me.CollapsePanel1.Size = New System.Drawing.Size(282, 70)
        Me.CollapsePanel1.TabIndex = 3
        '
        'edMat_RowPitch
        '
        Me.edMat_RowPitch.AllowChangeValueMouseUpDown = True
        Me.edMat_RowPitch.AllowInputAfterDoubleClick = True
        Me.edMat_RowPitch.Caption = ""
        Me.edMat_RowPitch.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edMat_RowPitch.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edMat_RowPitch.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.edMat_RowPitch.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edMat_RowPitch.DecimalPlaces = 2
        Me.edMat_RowPitch.Default_Unit_Imperial = """"
        Me.edMat_RowPitch.Default_Unit_Metric = "cm"
        Me.edMat_RowPitch.HideCaption = True
        Me.edMat_RowPitch.Increment = 0.01!
        Me.edMat_RowPitch.IncrementLarge = 10.0!
        Me.edMat_RowPitch.Indeterminate = False
        Me.edMat_RowPitch.InternalSize = Globals.InternalSize.Small
        Me.edMat_RowPitch.Location = New System.Drawing.Point(173, 44)
        Me.edMat_RowPitch.MaxValue = 50000.0!
        Me.edMat_RowPitch.MinValue = -50000.0!
        Me.edMat_RowPitch.Name = "edMat_RowPitch"
        Me.edMat_RowPitch.ShowValueOnDisable = True
        Me.edMat_RowPitch.Size = New System.Drawing.Size(76, 15)
        Me.edMat_RowPitch.TabIndex = 5
        Me.edMat_RowPitch.UnderlineValue = True
        Me.edMat_RowPitch.UnitText = ""
        Me.edMat_RowPitch.UseMeasurement = True
        Me.edMat_RowPitch.UserDrawText = False
        Me.edMat_RowPitch.UserText = ""
        Me.edMat_RowPitch.Value = 1.0R
        Me.edMat_RowPitch.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edMat_RowPitch.ValueBackgroundColor = System.Drawing.SystemColors.Window
        Me.edMat_RowPitch.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edMat_RowPitch.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edMat_RowPitch.ValueOffset = 0.0!
        Me.edMat_RowPitch.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(15, 44)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Rows:"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(15, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(59, 13)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Cols:"
        '
        'edMat_ColPitch
        '
        Me.edMat_ColPitch.AllowChangeValueMouseUpDown = True
        Me.edMat_ColPitch.AllowInputAfterDoubleClick = True
        Me.edMat_ColPitch.Caption = ""
        Me.edMat_ColPitch.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edMat_ColPitch.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edMat_ColPitch.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.edMat_ColPitch.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edMat_ColPitch.DecimalPlaces = 2
        Me.edMat_ColPitch.Default_Unit_Imperial = """"
        Me.edMat_ColPitch.Default_Unit_Metric = "cm"
        Me.edMat_ColPitch.HideCaption = True
        Me.edMat_ColPitch.Increment = 0.01!
        Me.edMat_ColPitch.IncrementLarge = 10.0!
        Me.edMat_ColPitch.Indeterminate = False
        Me.edMat_ColPitch.InternalSize = Globals.InternalSize.Small
        Me.edMat_ColPitch.Location = New System.Drawing.Point(173, 23)
        Me.edMat_ColPitch.MaxValue = 50000.0!
        Me.edMat_ColPitch.MinValue = -50000.0!
        Me.edMat_ColPitch.Name = "edMat_ColPitch"
        Me.edMat_ColPitch.ShowValueOnDisable = True
        Me.edMat_ColPitch.Size = New System.Drawing.Size(76, 15)
        Me.edMat_ColPitch.TabIndex = 1
        Me.edMat_ColPitch.UnderlineValue = True
        Me.edMat_ColPitch.UnitText = ""
        Me.edMat_ColPitch.UseMeasurement = True
        Me.edMat_ColPitch.UserDrawText = False
        Me.edMat_ColPitch.UserText = ""
        Me.edMat_ColPitch.Value = 1.0R
        Me.edMat_ColPitch.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edMat_ColPitch.ValueBackgroundColor = System.Drawing.SystemColors.Window
        Me.edMat_ColPitch.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edMat_ColPitch.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edMat_ColPitch.ValueOffset = 0.0!
        Me.edMat_ColPitch.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'edMat_Rows
        '
        Me.edMat_Rows.AllowChangeValueMouseUpDown = True
        Me.edMat_Rows.AllowInputAfterDoubleClick = True
        Me.edMat_Rows.Caption = ""
        Me.edMat_Rows.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edMat_Rows.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edMat_Rows.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.edMat_Rows.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edMat_Rows.DecimalPlaces = 0
        Me.edMat_Rows.Default_Unit_Imperial = """"
        Me.edMat_Rows.Default_Unit_Metric = "cm"
        Me.edMat_Rows.HideCaption = True
        Me.edMat_Rows.Increment = 1.0!
        Me.edMat_Rows.IncrementLarge = 10.0!
        Me.edMat_Rows.Indeterminate = False
        Me.edMat_Rows.InternalSize = Globals.InternalSize.Small
        Me.edMat_Rows.Location = New System.Drawing.Point(80, 44)
        Me.edMat_Rows.MaxValue = 50000.0!
        Me.edMat_Rows.MinValue = -50000.0!
        Me.edMat_Rows.Name = "edMat_Rows"
        Me.edMat_Rows.ShowValueOnDisable = True
        Me.edMat_Rows.Size = New System.Drawing.Size(76, 15)
        Me.edMat_Rows.TabIndex = 1
        Me.edMat_Rows.UnderlineValue = True
        Me.edMat_Rows.UnitText = "x"
        Me.edMat_Rows.UseMeasurement = False
        Me.edMat_Rows.UserDrawText = False
        Me.edMat_Rows.UserText = ""
        Me.edMat_Rows.Value = 0.0R
        Me.edMat_Rows.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edMat_Rows.ValueBackgroundColor = System.Drawing.SystemColors.Window
        Me.edMat_Rows.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edMat_Rows.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edMat_Rows.ValueOffset = 0.0!
        Me.edMat_Rows.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'edMat_Cols
        '
        Me.edMat_Cols.AllowChangeValueMouseUpDown = True
        Me.edMat_Cols.AllowInputAfterDoubleClick = True
        Me.edMat_Cols.Caption = ""
        Me.edMat_Cols.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edMat_Cols.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edMat_Cols.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.edMat_Cols.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edMat_Cols.DecimalPlaces = 0
        Me.edMat_Cols.Default_Unit_Imperial = """"
        Me.edMat_Cols.Default_Unit_Metric = "cm"
        Me.edMat_Cols.HideCaption = True
        Me.edMat_Cols.Increment = 1.0!
        Me.edMat_Cols.IncrementLarge = 10.0!
        Me.edMat_Cols.Indeterminate = False
        Me.edMat_Cols.InternalSize = Globals.InternalSize.Small
        Me.edMat_Cols.Location = New System.Drawing.Point(80, 23)
        Me.edMat_Cols.MaxValue = 50000.0!
        Me.edMat_Cols.MinValue = -50000.0!
        Me.edMat_Cols.Name = "edMat_Cols"
        Me.edMat_Cols.ShowValueOnDisable = True
        Me.edMat_Cols.Size = New System.Drawing.Size(76, 15)
        Me.edMat_Cols.TabIndex = 1
        Me.edMat_Cols.UnderlineValue = True
        Me.edMat_Cols.UnitText = "x"
        Me.edMat_Cols.UseMeasurement = False
        Me.edMat_Cols.UserDrawText = False
        Me.edMat_Cols.UserText = ""
        Me.edMat_Cols.Value = 0.0R
        Me.edMat_Cols.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edMat_Cols.ValueBackgroundColor = System.Drawing.SystemColors.Window
        Me.edMat_Cols.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edMat_Cols.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edMat_Cols.ValueOffset = 0.0!
        Me.edMat_Cols.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'CollapsePanel3
        '
        Me.CollapsePanel3.Collapsed = False
        Me.CollapsePanel3.Controls.Add(Me.Label9)
        Me.CollapsePanel3.Controls.Add(Me.Label10)
        Me.CollapsePanel3.Controls.Add(Me.edStopCircle)
        Me.CollapsePanel3.Controls.Add(Me.edStartCircle)
        Me.CollapsePanel3.Controls.Add(Me.edRadiusCircle)
        Me.CollapsePanel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.CollapsePanel3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CollapsePanel3.HeaderColorDown = System.Drawing.SystemColors.ControlDark
        Me.CollapsePanel3.HeaderColorUp = System.Drawing.SystemColors.ControlDark
        Me.CollapsePanel3.HeaderFontColor = System.Drawing.SystemColors.ControlText
        Me.CollapsePanel3.HeaderHeight = 15.0!
        Me.CollapsePanel3.HeaderText = "Rotation"
        Me.CollapsePanel3.Location = New System.Drawing.Point(0, 0)
        Me.CollapsePanel3.Name = "CollapsePanel3"
        Me.CollapsePanel3.Size = New System.Drawing.Size(282, 73)
        Me.CollapsePanel3.TabIndex = 2
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(15, 44)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(59, 13)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Angles:"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(15, 23)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(59, 13)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Radius:"
        '
        'edStopCircle
        '
        Me.edStopCircle.AllowChangeValueMouseUpDown = True
        Me.edStopCircle.AllowInputAfterDoubleClick = True
        Me.edStopCircle.Caption = ""
        Me.edStopCircle.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edStopCircle.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edStopCircle.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.edStopCircle.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edStopCircle.DecimalPlaces = 0
        Me.edStopCircle.Default_Unit_Imperial = """"
        Me.edStopCircle.Default_Unit_Metric = "cm"
        Me.edStopCircle.HideCaption = True
        Me.edStopCircle.Increment = 1.0!
        Me.edStopCircle.IncrementLarge = 10.0!
        Me.edStopCircle.Indeterminate = False
        Me.edStopCircle.InternalSize = Globals.InternalSize.Small
        Me.edStopCircle.Location = New System.Drawing.Point(173, 44)
        Me.edStopCircle.MaxValue = 50000.0!
        Me.edStopCircle.MinValue = -50000.0!
        Me.edStopCircle.Name = "edStopCircle"
        Me.edStopCircle.ShowValueOnDisable = True
        Me.edStopCircle.Size = New System.Drawing.Size(76, 15)
        Me.edStopCircle.TabIndex = 1
        Me.edStopCircle.UnderlineValue = True
        Me.edStopCircle.UnitText = " °"
        Me.edStopCircle.UseMeasurement = False
        Me.edStopCircle.UserDrawText = False
        Me.edStopCircle.UserText = ""
        Me.edStopCircle.Value = 360.0R
        Me.edStopCircle.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edStopCircle.ValueBackgroundColor = System.Drawing.SystemColors.Window
        Me.edStopCircle.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edStopCircle.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edStopCircle.ValueOffset = 0.0!
        Me.edStopCircle.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'edStartCircle
        '
        Me.edStartCircle.AllowChangeValueMouseUpDown = True
        Me.edStartCircle.AllowInputAfterDoubleClick = True
        Me.edStartCircle.Caption = ""
        Me.edStartCircle.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edStartCircle.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edStartCircle.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.edStartCircle.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edStartCircle.DecimalPlaces = 0
        Me.edStartCircle.Default_Unit_Imperial = """"
        Me.edStartCircle.Default_Unit_Metric = "cm"
        Me.edStartCircle.HideCaption = True
        Me.edStartCircle.Increment = 1.0!
        Me.edStartCircle.IncrementLarge = 10.0!
        Me.edStartCircle.Indeterminate = False
        Me.edStartCircle.InternalSize = Globals.InternalSize.Small
        Me.edStartCircle.Location = New System.Drawing.Point(80, 44)
        Me.edStartCircle.MaxValue = 50000.0!
        Me.edStartCircle.MinValue = -50000.0!
        Me.edStartCircle.Name = "edStartCircle"
        Me.edStartCircle.ShowValueOnDisable = True
        Me.edStartCircle.Size = New System.Drawing.Size(76, 15)
        Me.edStartCircle.TabIndex = 1
        Me.edStartCircle.UnderlineValue = True
        Me.edStartCircle.UnitText = " °"
        Me.edStartCircle.UseMeasurement = False
        Me.edStartCircle.UserDrawText = False
        Me.edStartCircle.UserText = ""
        Me.edStartCircle.Value = 0.0R
        Me.edStartCircle.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edStartCircle.ValueBackgroundColor = System.Drawing.SystemColors.Window
        Me.edStartCircle.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edStartCircle.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edStartCircle.ValueOffset = 0.0!
        Me.edStartCircle.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'edRadiusCircle
        '
        Me.edRadiusCircle.AllowChangeValueMouseUpDown = True
        Me.edRadiusCircle.AllowInputAfterDoubleClick = True
        Me.edRadiusCircle.Caption = ""
        Me.edRadiusCircle.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edRadiusCircle.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.edRadiusCircle.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.edRadiusCircle.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.edRadiusCircle.DecimalPlaces = 2
        Me.edRadiusCircle.Default_Unit_Imperial = """"
        Me.edRadiusCircle.Default_Unit_Metric = "cm"
        Me.edRadiusCircle.HideCaption = True
        Me.edRadiusCircle.Increment = 0.01!
        Me.edRadiusCircle.IncrementLarge = 0.1!
        Me.edRadiusCircle.Indeterminate = False
        Me.edRadiusCircle.InternalSize = Globals.InternalSize.Small
        Me.edRadiusCircle.Location = New System.Drawing.Point(80, 23)
        Me.edRadiusCircle.MaxValue = 50000.0!
        Me.edRadiusCircle.MinValue = -50000.0!
        Me.edRadiusCircle.Name = "edRadiusCircle"
        Me.edRadiusCircle.ShowValueOnDisable = True
        Me.edRadiusCircle.Size = New System.Drawing.Size(76, 15)
        Me.edRadiusCircle.TabIndex = 1
        Me.edRadiusCircle.UnderlineValue = True
        Me.edRadiusCircle.UnitText = ""
        Me.edRadiusCircle.UseMeasurement = True
        Me.edRadiusCircle.UserDrawText = False
        Me.edRadiusCircle.UserText = ""
        Me.edRadiusCircle.Value = 1.0R
        Me.edRadiusCircle.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edRadiusCircle.ValueBackgroundColor = System.Drawing.SystemColors.Window
        Me.edRadiusCircle.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edRadiusCircle.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.edRadiusCircle.ValueOffset = 0.0!
        Me.edRadiusCircle.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'SimpleLine1
        '
        Me.SimpleLine1.BackColor = System.Drawing.Color.Transparent
        Me.SimpleLine1.FadeAmount = 0.0!
        Me.SimpleLine1.FadeIn = False
        Me.SimpleLine1.FadeOut = False
        Me.SimpleLine1.LineColor = System.Drawing.SystemColors.ControlLight
        Me.SimpleLine1.Location = New System.Drawing.Point(683, 44)
        Me.SimpleLine1.Name = "SimpleLine1"
        Me.SimpleLine1.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SimpleLine1.Shadow = True
        Me.SimpleLine1.ShadowColor = System.Drawing.SystemColors.ControlDark
        Me.SimpleLine1.ShadowOffsetX = 1.0!
        Me.SimpleLine1.ShadowOffsetY = 1.0!
        Me.SimpleLine1.Size = New System.Drawing.Size(135, 9)
        Me.SimpleLine1.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(716, 30)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 21)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Generate"
        '
        'cbKscope
        '
        Me.cbKscope.AutoSize = True
        Me.cbKscope.Location = New System.Drawing.Point(687, 349)
        Me.cbKscope.Name = "cbKscope"
        Me.cbKscope.Size = New System.Drawing.Size(90, 17)
        Me.cbKscope.TabIndex = 14
        Me.cbKscope.Text = "Kaleidoscope"
        Me.cbKscope.UseVisualStyleBackColor = True
        '
        'frmPrismEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(830, 394)
        Me.Controls.Add(Me.cbKscope)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.edBeamAdd)
        Me.Controls.Add(Me.SimpleLine1)
        Me.Controls.Add(Me.SimpleLine2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.edOverlap)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.PrismEditor)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmPrismEditor"
        Me.Text = "Edit Prism Facettes"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.PrismEditor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.CollapsePanel2.ResumeLayout(False)
        Me.CollapsePanel2.PerformLayout()
        Me.CollapsePanel1.ResumeLayout(False)
        Me.CollapsePanel3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnAddLED As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrismEditor As System.Windows.Forms.PictureBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents edOverlap As DControls.InputLabel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents edBeamAdd As DControls.InputLabel
    Friend WithEvents SimpleLine2 As DControls.SimpleLine
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents CollapsePanel2 As DControls.CollapsePanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents InputLabel1 As DControls.InputLabel
    Friend WithEvents cbSame As System.Windows.Forms.CheckBox
    Friend WithEvents CollapsePanel1 As DControls.CollapsePanel
    Friend WithEvents edMat_RowPitch As DControls.InputLabel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents edMat_ColPitch As DControls.InputLabel
    Friend WithEvents edMat_Rows As DControls.InputLabel
    Friend WithEvents edMat_Cols As DControls.InputLabel
    Friend WithEvents CollapsePanel3 As DControls.CollapsePanel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents edStopCircle As DControls.InputLabel
    Friend WithEvents edStartCircle As DControls.InputLabel
    Friend WithEvents edRadiusCircle As DControls.InputLabel
    Friend WithEvents SimpleLine1 As DControls.SimpleLine
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents cbKscope As System.Windows.Forms.CheckBox
    Friend WithEvents cbFlipV As CheckBox
    Friend WithEvents cbFlipX As CheckBox
End Class
