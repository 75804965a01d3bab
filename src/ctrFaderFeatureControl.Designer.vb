<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctrFaderFeatureControl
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ctrFaderFeatureControl))
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.btn100 = New System.Windows.Forms.Button()
        Me.VF1 = New DControls.VerticalEndlesMultiValueFader()
        Me.btn0 = New System.Windows.Forms.Button()
        Me.btn50 = New System.Windows.Forms.Button()
        Me.btn25 = New System.Windows.Forms.Button()
        Me.btn75 = New System.Windows.Forms.Button()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblFaderValue = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.BGV1 = New DControls.SNButtonGroupVertical()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnValueType = New System.Windows.Forms.Button()
        Me.btnFan = New System.Windows.Forms.Button()
        Me.FlyoutPanel1 = New DevExpress.Utils.FlyoutPanel()
        Me.FlyoutPanelControl1 = New DevExpress.Utils.FlyoutPanelControl()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.IlBlocks = New DControls.InputLabel()
        Me.ilWings = New DControls.InputLabel()
        Me.btnFanOI = New System.Windows.Forms.Button()
        Me.btnFANIO = New System.Windows.Forms.Button()
        Me.btnFanRL = New System.Windows.Forms.Button()
        Me.btnFanLR = New System.Windows.Forms.Button()
        Me.btnFanNone = New System.Windows.Forms.Button()
        Me.FlyoutPanel2 = New DevExpress.Utils.FlyoutPanel()
        Me.FlyoutPanelControl2 = New DevExpress.Utils.FlyoutPanelControl()
        Me.btnValueType_Hex = New System.Windows.Forms.Button()
        Me.btnValueType_DMX = New System.Windows.Forms.Button()
        Me.btnValueType_Percent = New System.Windows.Forms.Button()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.FlyoutPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlyoutPanel1.SuspendLayout()
        CType(Me.FlyoutPanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlyoutPanelControl1.SuspendLayout()
        CType(Me.FlyoutPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlyoutPanel2.SuspendLayout()
        CType(Me.FlyoutPanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlyoutPanelControl2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel3, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel1, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(352, 314)
        Me.TableLayoutPanel2.TabIndex = 2
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel6, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(94, 308)
        Me.TableLayoutPanel3.TabIndex = 4
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TableLayoutPanel5)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 38)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(88, 267)
        Me.Panel1.TabIndex = 7
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 2
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.btn100, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.VF1, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.btn0, 0, 8)
        Me.TableLayoutPanel5.Controls.Add(Me.btn50, 0, 4)
        Me.TableLayoutPanel5.Controls.Add(Me.btn25, 0, 6)
        Me.TableLayoutPanel5.Controls.Add(Me.btn75, 0, 2)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel5.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 9
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(88, 267)
        Me.TableLayoutPanel5.TabIndex = 1
        '
        'btn100
        '
        Me.btn100.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btn100.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn100.Font = New System.Drawing.Font("Segoe UI", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn100.Location = New System.Drawing.Point(0, 4)
        Me.btn100.Margin = New System.Windows.Forms.Padding(0)
        Me.btn100.Name = "btn100"
        Me.btn100.Size = New System.Drawing.Size(35, 20)
        Me.btn100.TabIndex = 0
        Me.btn100.Text = "100"
        Me.btn100.UseVisualStyleBackColor = True
        '
        'VF1
        '
        Me.VF1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VF1.Location = New System.Drawing.Point(38, 3)
        Me.VF1.Name = "VF1"
        Me.TableLayoutPanel5.SetRowSpan(Me.VF1, 9)
        Me.VF1.Size = New System.Drawing.Size(47, 261)
        Me.VF1.TabIndex = 0
        Me.VF1.Values = CType(resources.GetObject("VF1.Values"), System.Collections.Generic.List(Of Single))
        '
        'btn0
        '
        Me.btn0.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btn0.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn0.Font = New System.Drawing.Font("Segoe UI", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn0.Location = New System.Drawing.Point(0, 239)
        Me.btn0.Margin = New System.Windows.Forms.Padding(0)
        Me.btn0.Name = "btn0"
        Me.btn0.Size = New System.Drawing.Size(35, 21)
        Me.btn0.TabIndex = 0
        Me.btn0.Text = "0"
        Me.btn0.UseVisualStyleBackColor = True
        '
        'btn50
        '
        Me.btn50.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btn50.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn50.Font = New System.Drawing.Font("Segoe UI", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn50.Location = New System.Drawing.Point(0, 120)
        Me.btn50.Margin = New System.Windows.Forms.Padding(0)
        Me.btn50.Name = "btn50"
        Me.btn50.Size = New System.Drawing.Size(35, 20)
        Me.btn50.TabIndex = 0
        Me.btn50.Text = "50"
        Me.btn50.UseVisualStyleBackColor = True
        '
        'btn25
        '
        Me.btn25.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btn25.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn25.Font = New System.Drawing.Font("Segoe UI", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn25.Location = New System.Drawing.Point(0, 178)
        Me.btn25.Margin = New System.Windows.Forms.Padding(0)
        Me.btn25.Name = "btn25"
        Me.btn25.Size = New System.Drawing.Size(35, 20)
        Me.btn25.TabIndex = 0
        Me.btn25.Text = "25"
        Me.btn25.UseVisualStyleBackColor = True
        '
        'btn75
        '
        Me.btn75.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btn75.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn75.Font = New System.Drawing.Font("Segoe UI", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn75.Location = New System.Drawing.Point(0, 62)
        Me.btn75.Margin = New System.Windows.Forms.Padding(0)
        Me.btn75.Name = "btn75"
        Me.btn75.Size = New System.Drawing.Size(35, 20)
        Me.btn75.TabIndex = 0
        Me.btn75.Text = "75"
        Me.btn75.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 1
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 94.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.lblFaderValue, 0, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel6.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(94, 35)
        Me.TableLayoutPanel6.TabIndex = 8
        '
        'lblFaderValue
        '
        Me.lblFaderValue.AutoSize = True
        Me.lblFaderValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblFaderValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFaderValue.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblFaderValue.Location = New System.Drawing.Point(3, 0)
        Me.lblFaderValue.Name = "lblFaderValue"
        Me.lblFaderValue.Size = New System.Drawing.Size(88, 35)
        Me.lblFaderValue.TabIndex = 5
        Me.lblFaderValue.Text = "100%"
        Me.lblFaderValue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.BGV1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(103, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(246, 308)
        Me.TableLayoutPanel1.TabIndex = 5
        '
        'BGV1
        '
        Me.BGV1.ButtonHeight = 25.0!
        Me.BGV1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BGV1.DrawText = True
        Me.BGV1.IconSize = 16
        Me.BGV1.LayoutType = DControls.SNButtonGroupVertical.ButtonGroupLayoutTypes.XL
        Me.BGV1.Location = New System.Drawing.Point(3, 38)
        Me.BGV1.MultiSelect = False
        Me.BGV1.Name = "BGV1"
        Me.BGV1.SelectedIndex = -1
        Me.BGV1.Size = New System.Drawing.Size(240, 267)
        Me.BGV1.TabIndex = 4
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnValueType)
        Me.Panel2.Controls.Add(Me.btnFan)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(240, 29)
        Me.Panel2.TabIndex = 5
        '
        'btnValueType
        '
        Me.btnValueType.Location = New System.Drawing.Point(73, 4)
        Me.btnValueType.Name = "btnValueType"
        Me.btnValueType.Size = New System.Drawing.Size(64, 21)
        Me.btnValueType.TabIndex = 7
        Me.btnValueType.Text = "%"
        Me.btnValueType.UseVisualStyleBackColor = True
        '
        'btnFan
        '
        Me.btnFan.Location = New System.Drawing.Point(3, 4)
        Me.btnFan.Name = "btnFan"
        Me.btnFan.Size = New System.Drawing.Size(64, 21)
        Me.btnFan.TabIndex = 6
        Me.btnFan.Text = "FAN"
        Me.btnFan.UseVisualStyleBackColor = True
        '
        'FlyoutPanel1
        '
        Me.FlyoutPanel1.Controls.Add(Me.FlyoutPanelControl1)
        Me.FlyoutPanel1.Location = New System.Drawing.Point(28, 334)
        Me.FlyoutPanel1.Name = "FlyoutPanel1"
        Me.FlyoutPanel1.OwnerControl = Me.btnFan
        Me.FlyoutPanel1.Size = New System.Drawing.Size(147, 88)
        Me.FlyoutPanel1.TabIndex = 3
        '
        'FlyoutPanelControl1
        '
        Me.FlyoutPanelControl1.Controls.Add(Me.btnReset)
        Me.FlyoutPanelControl1.Controls.Add(Me.IlBlocks)
        Me.FlyoutPanelControl1.Controls.Add(Me.ilWings)
        Me.FlyoutPanelControl1.Controls.Add(Me.btnFanOI)
        Me.FlyoutPanelControl1.Controls.Add(Me.btnFANIO)
        Me.FlyoutPanelControl1.Controls.Add(Me.btnFanRL)
        Me.FlyoutPanelControl1.Controls.Add(Me.btnFanLR)
        Me.FlyoutPanelControl1.Controls.Add(Me.btnFanNone)
        Me.FlyoutPanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlyoutPanelControl1.FlyoutPanel = Me.FlyoutPanel1
        Me.FlyoutPanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.FlyoutPanelControl1.Name = "FlyoutPanelControl1"
        Me.FlyoutPanelControl1.Size = New System.Drawing.Size(147, 88)
        Me.FlyoutPanelControl1.TabIndex = 0
        '
        'btnReset
        '
        Me.btnReset.Location = New System.Drawing.Point(3, 55)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(139, 22)
        Me.btnReset.TabIndex = 2
        Me.btnReset.Text = "Reset"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'IlBlocks
        '
        Me.IlBlocks.AllowChangeValueMouseUpDown = True
        Me.IlBlocks.AllowInputAfterDoubleClick = True
        Me.IlBlocks.Caption = "Blocks"
        Me.IlBlocks.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.IlBlocks.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.IlBlocks.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.IlBlocks.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.IlBlocks.DecimalPlaces = 0
        Me.IlBlocks.Default_Unit_Imperial = """"
        Me.IlBlocks.Default_Unit_Metric = "cm"
        Me.IlBlocks.HideCaption = False
        Me.IlBlocks.Increment = 1.0!
        Me.IlBlocks.IncrementLarge = 10.0!
        Me.IlBlocks.Indeterminate = False
        Me.IlBlocks.InternalSize = Globals.InternalSize.heigth16
        Me.IlBlocks.Location = New System.Drawing.Point(83, 32)
        Me.IlBlocks.MaxValue = 100.0!
        Me.IlBlocks.MinValue = 1.0!
        Me.IlBlocks.Name = "IlBlocks"
        Me.IlBlocks.ShowValueOnDisable = True
        Me.IlBlocks.Size = New System.Drawing.Size(55, 16)
        Me.IlBlocks.TabIndex = 1
        Me.IlBlocks.UnderlineValue = True
        Me.IlBlocks.UnitText = ""
        Me.IlBlocks.UseMeasurement = False
        Me.IlBlocks.UserDrawText = False
        Me.IlBlocks.UserText = ""
        Me.IlBlocks.Value = 1.0R
        Me.IlBlocks.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.IlBlocks.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.IlBlocks.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IlBlocks.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.IlBlocks.ValueOffset = 0.0!
        Me.IlBlocks.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'ilWings
        '
        Me.ilWings.AllowChangeValueMouseUpDown = True
        Me.ilWings.AllowInputAfterDoubleClick = True
        Me.ilWings.Caption = "Wings"
        Me.ilWings.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.ilWings.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.ilWings.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.ilWings.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.ilWings.DecimalPlaces = 0
        Me.ilWings.Default_Unit_Imperial = """"
        Me.ilWings.Default_Unit_Metric = "cm"
        Me.ilWings.HideCaption = False
        Me.ilWings.Increment = 1.0!
        Me.ilWings.IncrementLarge = 10.0!
        Me.ilWings.Indeterminate = False
        Me.ilWings.InternalSize = Globals.InternalSize.heigth16
        Me.ilWings.Location = New System.Drawing.Point(3, 32)
        Me.ilWings.MaxValue = 100.0!
        Me.ilWings.MinValue = 1.0!
        Me.ilWings.Name = "ilWings"
        Me.ilWings.ShowValueOnDisable = True
        Me.ilWings.Size = New System.Drawing.Size(57, 16)
        Me.ilWings.TabIndex = 1
        Me.ilWings.UnderlineValue = True
        Me.ilWings.UnitText = ""
        Me.ilWings.UseMeasurement = False
        Me.ilWings.UserDrawText = False
        Me.ilWings.UserText = ""
        Me.ilWings.Value = 1.0R
        Me.ilWings.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.ilWings.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.ilWings.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ilWings.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.ilWings.ValueOffset = 0.0!
        Me.ilWings.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'btnFanOI
        '
        Me.btnFanOI.Location = New System.Drawing.Point(115, 4)
        Me.btnFanOI.Name = "btnFanOI"
        Me.btnFanOI.Size = New System.Drawing.Size(27, 27)
        Me.btnFanOI.TabIndex = 0
        Me.btnFanOI.Text = "<"
        Me.btnFanOI.UseVisualStyleBackColor = True
        '
        'btnFANIO
        '
        Me.btnFANIO.Location = New System.Drawing.Point(87, 4)
        Me.btnFANIO.Name = "btnFANIO"
        Me.btnFANIO.Size = New System.Drawing.Size(27, 27)
        Me.btnFANIO.TabIndex = 0
        Me.btnFANIO.Text = ">"
        Me.btnFANIO.UseVisualStyleBackColor = True
        '
        'btnFanRL
        '
        Me.btnFanRL.Location = New System.Drawing.Point(59, 4)
        Me.btnFanRL.Name = "btnFanRL"
        Me.btnFanRL.Size = New System.Drawing.Size(27, 27)
        Me.btnFanRL.TabIndex = 0
        Me.btnFanRL.Text = "/"
        Me.btnFanRL.UseVisualStyleBackColor = True
        '
        'btnFanLR
        '
        Me.btnFanLR.Location = New System.Drawing.Point(31, 4)
        Me.btnFanLR.Name = "btnFanLR"
        Me.btnFanLR.Size = New System.Drawing.Size(27, 27)
        Me.btnFanLR.TabIndex = 0
        Me.btnFanLR.Text = "\"
        Me.btnFanLR.UseVisualStyleBackColor = True
        '
        'btnFanNone
        '
        Me.btnFanNone.Location = New System.Drawing.Point(3, 4)
        Me.btnFanNone.Name = "btnFanNone"
        Me.btnFanNone.Size = New System.Drawing.Size(27, 27)
        Me.btnFanNone.TabIndex = 0
        Me.btnFanNone.Text = "|"
        Me.btnFanNone.UseVisualStyleBackColor = True
        '
        'FlyoutPanel2
        '
        Me.FlyoutPanel2.Controls.Add(Me.FlyoutPanelControl2)
        Me.FlyoutPanel2.Location = New System.Drawing.Point(202, 334)
        Me.FlyoutPanel2.Name = "FlyoutPanel2"
        Me.FlyoutPanel2.OwnerControl = Me.btnValueType
        Me.FlyoutPanel2.Size = New System.Drawing.Size(179, 65)
        Me.FlyoutPanel2.TabIndex = 3
        '
        'FlyoutPanelControl2
        '
        Me.FlyoutPanelControl2.Controls.Add(Me.btnValueType_Hex)
        Me.FlyoutPanelControl2.Controls.Add(Me.btnValueType_DMX)
        Me.FlyoutPanelControl2.Controls.Add(Me.btnValueType_Percent)
        Me.FlyoutPanelControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlyoutPanelControl2.FlyoutPanel = Me.FlyoutPanel2
        Me.FlyoutPanelControl2.Location = New System.Drawing.Point(0, 0)
        Me.FlyoutPanelControl2.Name = "FlyoutPanelControl2"
        Me.FlyoutPanelControl2.Size = New System.Drawing.Size(179, 65)
        Me.FlyoutPanelControl2.TabIndex = 0
        '
        'btnValueType_Hex
        '
        Me.btnValueType_Hex.Location = New System.Drawing.Point(120, 21)
        Me.btnValueType_Hex.Name = "btnValueType_Hex"
        Me.btnValueType_Hex.Size = New System.Drawing.Size(50, 27)
        Me.btnValueType_Hex.TabIndex = 0
        Me.btnValueType_Hex.Text = "HEX"
        Me.btnValueType_Hex.UseVisualStyleBackColor = True
        '
        'btnValueType_DMX
        '
        Me.btnValueType_DMX.Location = New System.Drawing.Point(64, 21)
        Me.btnValueType_DMX.Name = "btnValueType_DMX"
        Me.btnValueType_DMX.Size = New System.Drawing.Size(50, 27)
        Me.btnValueType_DMX.TabIndex = 0
        Me.btnValueType_DMX.Text = "DMX"
        Me.btnValueType_DMX.UseVisualStyleBackColor = True
        '
        'btnValueType_Percent
        '
        Me.btnValueType_Percent.Location = New System.Drawing.Point(8, 21)
        Me.btnValueType_Percent.Name = "btnValueType_Percent"
        Me.btnValueType_Percent.Size = New System.Drawing.Size(50, 27)
        Me.btnValueType_Percent.TabIndex = 0
        Me.btnValueType_Percent.Text = "%"
        Me.btnValueType_Percent.UseVisualStyleBackColor = True
        '
        'ctrFaderFeatureControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.FlyoutPanel2)
        Me.Controls.Add(Me.FlyoutPanel1)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Name = "ctrFaderFeatureControl"
        Me.Size = New System.Drawing.Size(352, 314)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.FlyoutPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlyoutPanel1.ResumeLayout(False)
        CType(Me.FlyoutPanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlyoutPanelControl1.ResumeLayout(False)
        CType(Me.FlyoutPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlyoutPanel2.ResumeLayout(False)
        CType(Me.FlyoutPanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlyoutPanelControl2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents lblFaderValue As Label
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents BGV1 As DControls.SNButtonGroupVertical
    Friend WithEvents TableLayoutPanel5 As TableLayoutPanel
    Friend WithEvents btn100 As Button
    Friend WithEvents btn0 As Button
    Friend WithEvents btn50 As Button
    Friend WithEvents VF1 As DControls.VerticalEndlesMultiValueFader
    Friend WithEvents TableLayoutPanel6 As TableLayoutPanel
    Friend WithEvents btnFan As Button
    Friend WithEvents FlyoutPanel1 As DevExpress.Utils.FlyoutPanel
    Friend WithEvents FlyoutPanelControl1 As DevExpress.Utils.FlyoutPanelControl
    Friend WithEvents btnFanOI As Button
    Friend WithEvents btnFANIO As Button
    Friend WithEvents btnFanRL As Button
    Friend WithEvents btnFanLR As Button
    Friend WithEvents btnFanNone As Button
    Friend WithEvents IlBlocks As DControls.InputLabel
    Friend WithEvents ilWings As DControls.InputLabel
    Friend WithEvents btnReset As Button
    Friend WithEvents btn75 As Button
    Friend WithEvents btn25 As Button
    Friend WithEvents Panel2 As Panel
    Friend WithEvents FlyoutPanel2 As DevExpress.Utils.FlyoutPanel
    Friend WithEvents FlyoutPanelControl2 As DevExpress.Utils.FlyoutPanelControl
    Friend WithEvents btnValueType_Hex As Button
    Friend WithEvents btnValueType_DMX As Button
    Friend WithEvents btnValueType_Percent As Button
    Friend WithEvents btnValueType As Button
End Class
