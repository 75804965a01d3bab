<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgTracker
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
        Dim ShowPSNTrackerList As System.Windows.Forms.Button
        Dim Button1 As System.Windows.Forms.Button
        Dim Button2 As System.Windows.Forms.Button
        Dim Button3 As System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupedListBox1 = New DControls.GroupedListBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.AddSPNetTrackerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddPSNTrackerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddARTEATrackerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnDeleteSource = New System.Windows.Forms.ToolStripButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.tabNDI = New System.Windows.Forms.TabPage()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.spNetIDText = New System.Windows.Forms.TextBox()
        Me.PSN = New System.Windows.Forms.TabPage()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.tabArtea = New System.Windows.Forms.TabPage()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.PanelbaseSettings = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkOutput = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.edName = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripDropDownButton2 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddPSNCameraTrackerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.GroupedListBox2 = New DControls.GroupedListBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.TabControl3 = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.spNetCameraIDText = New System.Windows.Forms.TextBox()
        Me.PSNCamera = New System.Windows.Forms.TabPage()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.isOutputCamera = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cameraName = New System.Windows.Forms.TextBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        ShowPSNTrackerList = New System.Windows.Forms.Button()
        Button1 = New System.Windows.Forms.Button()
        Button2 = New System.Windows.Forms.Button()
        Button3 = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.tabNDI.SuspendLayout()
        Me.PSN.SuspendLayout()
        Me.tabArtea.SuspendLayout()
        Me.PanelbaseSettings.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.TabControl3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.PSNCamera.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'ShowPSNTrackerList
        '
        ShowPSNTrackerList.Location = New System.Drawing.Point(171, 41)
        ShowPSNTrackerList.Name = "ShowPSNTrackerList"
        ShowPSNTrackerList.Size = New System.Drawing.Size(108, 31)
        ShowPSNTrackerList.TabIndex = 6
        ShowPSNTrackerList.Text = "Use Tracker"
        ShowPSNTrackerList.UseVisualStyleBackColor = True
        AddHandler ShowPSNTrackerList.Click, AddressOf Me.Button2_Click
        '
        'Button1
        '
        Button1.Location = New System.Drawing.Point(171, 41)
        Button1.Name = "Button1"
        Button1.Size = New System.Drawing.Size(108, 31)
        Button1.TabIndex = 7
        Button1.Text = "Use Tracker"
        Button1.UseVisualStyleBackColor = True
        AddHandler Button1.Click, AddressOf Me.btn_Click
        '
        'Button2
        '
        Button2.Location = New System.Drawing.Point(169, 41)
        Button2.Name = "Button2"
        Button2.Size = New System.Drawing.Size(108, 31)
        Button2.TabIndex = 8
        Button2.Text = "Use Tracker"
        Button2.UseVisualStyleBackColor = True
        AddHandler Button2.Click, AddressOf Me.Button2_Click_1
        '
        'Button3
        '
        Button3.Location = New System.Drawing.Point(169, 41)
        Button3.Name = "Button3"
        Button3.Size = New System.Drawing.Size(108, 31)
        Button3.TabIndex = 8
        Button3.Text = "Use Tracker"
        Button3.UseVisualStyleBackColor = True
        AddHandler Button3.Click, AddressOf Me.Button3_Click
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1006, 634)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.SplitContainer1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 32)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(998, 598)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Object Tracker"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TableLayoutPanel1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel1)
        Me.SplitContainer1.Size = New System.Drawing.Size(992, 592)
        Me.SplitContainer1.SplitterDistance = 643
        Me.SplitContainer1.TabIndex = 7
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.GroupedListBox1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ToolStrip1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(643, 592)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'GroupedListBox1
        '
        Me.GroupedListBox1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.GroupedListBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupedListBox1.HeaderFont = New System.Drawing.Font("Source Sans Pro", 11.0!)
        Me.GroupedListBox1.HideScrollBarOnMouseLeave = False
        Me.GroupedListBox1.Location = New System.Drawing.Point(4, 41)
        Me.GroupedListBox1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupedListBox1.Name = "GroupedListBox1"
        Me.GroupedListBox1.Selectable = True
        Me.GroupedListBox1.SelectedIndex = -1
        Me.GroupedListBox1.ShowImages = True
        Me.GroupedListBox1.ShowItemButtons = True
        Me.GroupedListBox1.Size = New System.Drawing.Size(635, 546)
        Me.GroupedListBox1.SubTextFont = New System.Drawing.Font("Source Sans Pro", 8.0!)
        Me.GroupedListBox1.TabIndex = 0
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripDropDownButton1, Me.btnDeleteSource})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(643, 36)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddSPNetTrackerToolStripMenuItem, Me.AddPSNTrackerToolStripMenuItem, Me.AddARTEATrackerToolStripMenuItem})
        Me.ToolStripDropDownButton1.Image = Global.Depence_2.My.Resources.Depence_2_Icons_2_Add
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(42, 31)
        Me.ToolStripDropDownButton1.Text = "ToolStripDropDownButton1"
        '
        'AddSPNetTrackerToolStripMenuItem
        '
        Me.AddSPNetTrackerToolStripMenuItem.Name = "AddSPNetTrackerToolStripMenuItem"
        Me.AddSPNetTrackerToolStripMenuItem.Size = New System.Drawing.Size(254, 34)
        Me.AddSPNetTrackerToolStripMenuItem.Text = "Add SPNet Tracker"
        '
        'AddPSNTrackerToolStripMenuItem
        '
        Me.AddPSNTrackerToolStripMenuItem.Name = "AddPSNTrackerToolStripMenuItem"
        Me.AddPSNTrackerToolStripMenuItem.Size = New System.Drawing.Size(254, 34)
        Me.AddPSNTrackerToolStripMenuItem.Text = "Add PSN Tracker"
        '
        'AddARTEATrackerToolStripMenuItem
        '
        Me.AddARTEATrackerToolStripMenuItem.Name = "AddARTEATrackerToolStripMenuItem"
        Me.AddARTEATrackerToolStripMenuItem.Size = New System.Drawing.Size(254, 34)
        Me.AddARTEATrackerToolStripMenuItem.Text = "Add ARTEA Tracker"
        '
        'btnDeleteSource
        '
        Me.btnDeleteSource.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDeleteSource.Image = Global.Depence_2.My.Resources.Delete_16px
        Me.btnDeleteSource.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDeleteSource.Name = "btnDeleteSource"
        Me.btnDeleteSource.Size = New System.Drawing.Size(34, 31)
        Me.btnDeleteSource.Text = "ToolStripButton2"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TabControl2)
        Me.Panel1.Controls.Add(Me.PanelbaseSettings)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(345, 592)
        Me.Panel1.TabIndex = 5
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage3)
        Me.TabControl2.Controls.Add(Me.tabNDI)
        Me.TabControl2.Controls.Add(Me.PSN)
        Me.TabControl2.Controls.Add(Me.tabArtea)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.Location = New System.Drawing.Point(0, 243)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(345, 349)
        Me.TabControl2.TabIndex = 0
        '
        'tabNDI
        '
        Me.tabNDI.Controls.Add(Button1)
        Me.tabNDI.Controls.Add(Me.Label2)
        Me.tabNDI.Controls.Add(Me.spNetIDText)
        Me.tabNDI.Location = New System.Drawing.Point(4, 32)
        Me.tabNDI.Name = "tabNDI"
        Me.tabNDI.Padding = New System.Windows.Forms.Padding(3)
        Me.tabNDI.Size = New System.Drawing.Size(337, 313)
        Me.tabNDI.TabIndex = 1
        Me.tabNDI.Text = "SPNet"
        Me.tabNDI.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 26)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "ID:"
        '
        'spNetIDText
        '
        Me.spNetIDText.Location = New System.Drawing.Point(94, 6)
        Me.spNetIDText.Name = "spNetIDText"
        Me.spNetIDText.Size = New System.Drawing.Size(185, 29)
        Me.spNetIDText.TabIndex = 3
        '
        'PSN
        '
        Me.PSN.Controls.Add(ShowPSNTrackerList)
        Me.PSN.Controls.Add(Me.Label7)
        Me.PSN.Controls.Add(Me.TextBox1)
        Me.PSN.Location = New System.Drawing.Point(4, 32)
        Me.PSN.Name = "PSN"
        Me.PSN.Padding = New System.Windows.Forms.Padding(3)
        Me.PSN.Size = New System.Drawing.Size(337, 313)
        Me.PSN.TabIndex = 3
        Me.PSN.Text = "PSN"
        Me.PSN.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(6, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(71, 26)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "ID:"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(97, 6)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(182, 29)
        Me.TextBox1.TabIndex = 5
        '
        'tabArtea
        '
        Me.tabArtea.Controls.Add(Me.Label10)
        Me.tabArtea.Controls.Add(Me.TextBox4)
        Me.tabArtea.Location = New System.Drawing.Point(4, 32)
        Me.tabArtea.Name = "tabArtea"
        Me.tabArtea.Padding = New System.Windows.Forms.Padding(3)
        Me.tabArtea.Size = New System.Drawing.Size(337, 313)
        Me.tabArtea.TabIndex = 4
        Me.tabArtea.Text = "ARTEA"
        Me.tabArtea.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(6, 9)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(71, 26)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "ID:"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(97, 6)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(182, 29)
        Me.TextBox4.TabIndex = 7
        '
        'PanelbaseSettings
        '
        Me.PanelbaseSettings.Controls.Add(Me.Label3)
        Me.PanelbaseSettings.Controls.Add(Me.chkOutput)
        Me.PanelbaseSettings.Controls.Add(Me.Label1)
        Me.PanelbaseSettings.Controls.Add(Me.edName)
        Me.PanelbaseSettings.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelbaseSettings.Location = New System.Drawing.Point(0, 0)
        Me.PanelbaseSettings.Name = "PanelbaseSettings"
        Me.PanelbaseSettings.Size = New System.Drawing.Size(345, 243)
        Me.PanelbaseSettings.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label3.Location = New System.Drawing.Point(18, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(262, 34)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Tracker"
        '
        'chkOutput
        '
        Me.chkOutput.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkOutput.Location = New System.Drawing.Point(6, 80)
        Me.chkOutput.Name = "chkOutput"
        Me.chkOutput.Size = New System.Drawing.Size(111, 33)
        Me.chkOutput.TabIndex = 2
        Me.chkOutput.Text = "Output"
        Me.chkOutput.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(5, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 29)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Name:"
        '
        'edName
        '
        Me.edName.Location = New System.Drawing.Point(96, 45)
        Me.edName.Name = "edName"
        Me.edName.Size = New System.Drawing.Size(185, 29)
        Me.edName.TabIndex = 1
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.SplitContainer2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 32)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(998, 598)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Camera Tracker"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer2.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.TableLayoutPanel2)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.Panel4)
        Me.SplitContainer2.Size = New System.Drawing.Size(992, 592)
        Me.SplitContainer2.SplitterDistance = 643
        Me.SplitContainer2.TabIndex = 6
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.ToolStrip2, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.GroupedListBox2, 0, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(643, 592)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripDropDownButton2, Me.ToolStripButton1})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(643, 36)
        Me.ToolStrip2.TabIndex = 1
        Me.ToolStrip2.Text = "ToolStrip1"
        '
        'ToolStripDropDownButton2
        '
        Me.ToolStripDropDownButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.AddPSNCameraTrackerToolStripMenuItem})
        Me.ToolStripDropDownButton2.Image = Global.Depence_2.My.Resources.Depence_2_Icons_2_Add
        Me.ToolStripDropDownButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton2.Name = "ToolStripDropDownButton2"
        Me.ToolStripDropDownButton2.Size = New System.Drawing.Size(42, 31)
        Me.ToolStripDropDownButton2.Text = "ToolStripDropDownButton1"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(316, 34)
        Me.ToolStripMenuItem2.Text = "Add SPNet Camera Tracker"
        '
        'AddPSNCameraTrackerToolStripMenuItem
        '
        Me.AddPSNCameraTrackerToolStripMenuItem.Name = "AddPSNCameraTrackerToolStripMenuItem"
        Me.AddPSNCameraTrackerToolStripMenuItem.Size = New System.Drawing.Size(316, 34)
        Me.AddPSNCameraTrackerToolStripMenuItem.Text = "Add PSN Camera Tracker"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = Global.Depence_2.My.Resources.Delete_16px
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(34, 31)
        Me.ToolStripButton1.Text = "ToolStripButton2"
        '
        'GroupedListBox2
        '
        Me.GroupedListBox2.BackColor = System.Drawing.SystemColors.ControlDark
        Me.GroupedListBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupedListBox2.HeaderFont = New System.Drawing.Font("Source Sans Pro", 11.0!)
        Me.GroupedListBox2.HideScrollBarOnMouseLeave = False
        Me.GroupedListBox2.Location = New System.Drawing.Point(4, 41)
        Me.GroupedListBox2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupedListBox2.Name = "GroupedListBox2"
        Me.GroupedListBox2.Selectable = True
        Me.GroupedListBox2.SelectedIndex = -1
        Me.GroupedListBox2.ShowImages = True
        Me.GroupedListBox2.ShowItemButtons = True
        Me.GroupedListBox2.Size = New System.Drawing.Size(635, 648)
        Me.GroupedListBox2.SubTextFont = New System.Drawing.Font("Source Sans Pro", 8.0!)
        Me.GroupedListBox2.TabIndex = 0
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.TabControl3)
        Me.Panel4.Controls.Add(Me.Panel3)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(345, 592)
        Me.Panel4.TabIndex = 5
        '
        'TabControl3
        '
        Me.TabControl3.Controls.Add(Me.TabPage5)
        Me.TabControl3.Controls.Add(Me.TabPage4)
        Me.TabControl3.Controls.Add(Me.PSNCamera)
        Me.TabControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl3.Location = New System.Drawing.Point(0, 243)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        Me.TabControl3.Size = New System.Drawing.Size(345, 349)
        Me.TabControl3.TabIndex = 0
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Button2)
        Me.TabPage4.Controls.Add(Me.Label6)
        Me.TabPage4.Controls.Add(Me.spNetCameraIDText)
        Me.TabPage4.Location = New System.Drawing.Point(4, 32)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(337, 313)
        Me.TabPage4.TabIndex = 1
        Me.TabPage4.Text = "SPNet"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(15, 9)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(71, 26)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "ID:"
        '
        'spNetCameraIDText
        '
        Me.spNetCameraIDText.Location = New System.Drawing.Point(92, 6)
        Me.spNetCameraIDText.Name = "spNetCameraIDText"
        Me.spNetCameraIDText.Size = New System.Drawing.Size(185, 29)
        Me.spNetCameraIDText.TabIndex = 3
        '
        'PSNCamera
        '
        Me.PSNCamera.Controls.Add(Button3)
        Me.PSNCamera.Controls.Add(Me.Label8)
        Me.PSNCamera.Controls.Add(Me.TextBox2)
        Me.PSNCamera.Location = New System.Drawing.Point(4, 32)
        Me.PSNCamera.Name = "PSNCamera"
        Me.PSNCamera.Padding = New System.Windows.Forms.Padding(3)
        Me.PSNCamera.Size = New System.Drawing.Size(337, 313)
        Me.PSNCamera.TabIndex = 3
        Me.PSNCamera.Text = "PSN"
        Me.PSNCamera.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(15, 9)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(71, 26)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "ID:"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(92, 6)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(185, 29)
        Me.TextBox2.TabIndex = 5
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.isOutputCamera)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.cameraName)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(345, 243)
        Me.Panel3.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label4.Location = New System.Drawing.Point(19, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(262, 33)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Tracker"
        '
        'isOutputCamera
        '
        Me.isOutputCamera.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.isOutputCamera.Location = New System.Drawing.Point(10, 82)
        Me.isOutputCamera.Name = "isOutputCamera"
        Me.isOutputCamera.Size = New System.Drawing.Size(105, 26)
        Me.isOutputCamera.TabIndex = 2
        Me.isOutputCamera.Text = "Output"
        Me.isOutputCamera.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(10, 48)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 31)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Name:"
        '
        'cameraName
        '
        Me.cameraName.Location = New System.Drawing.Point(96, 45)
        Me.cameraName.Name = "cameraName"
        Me.cameraName.Size = New System.Drawing.Size(185, 29)
        Me.cameraName.TabIndex = 1
        '
        'TabPage3
        '
        Me.TabPage3.Location = New System.Drawing.Point(4, 32)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(337, 313)
        Me.TabPage3.TabIndex = 5
        Me.TabPage3.Text = "Empty"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Location = New System.Drawing.Point(4, 32)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(337, 313)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Empty"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'dlgTracker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 23.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1006, 634)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MinimizeBox = False
        Me.Name = "dlgTracker"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Trackers..."
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.tabNDI.ResumeLayout(False)
        Me.tabNDI.PerformLayout()
        Me.PSN.ResumeLayout(False)
        Me.PSN.PerformLayout()
        Me.tabArtea.ResumeLayout(False)
        Me.tabArtea.PerformLayout()
        Me.PanelbaseSettings.ResumeLayout(False)
        Me.PanelbaseSettings.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.TabControl3.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.PSNCamera.ResumeLayout(False)
        Me.PSNCamera.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents Panel1 As Panel
    Friend WithEvents TabControl2 As TabControl
    Friend WithEvents tabNDI As TabPage
    Friend WithEvents Label2 As Label
    Friend WithEvents spNetIDText As TextBox
    Friend WithEvents PanelbaseSettings As Panel
    Friend WithEvents Label3 As Label
    Friend WithEvents chkOutput As CheckBox
    Friend WithEvents Label1 As Label
    Friend WithEvents edName As TextBox
    Friend WithEvents GroupedListBox1 As DControls.GroupedListBox
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents ToolStripDropDownButton1 As ToolStripDropDownButton
    Friend WithEvents AddSPNetTrackerToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents btnDeleteSource As ToolStripButton
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents Panel4 As Panel
    Friend WithEvents TabControl3 As TabControl
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents Label6 As Label
    Friend WithEvents spNetCameraIDText As TextBox
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Label4 As Label
    Friend WithEvents isOutputCamera As CheckBox
    Friend WithEvents Label5 As Label
    Friend WithEvents cameraName As TextBox
    Friend WithEvents GroupedListBox2 As DControls.GroupedListBox
    Friend WithEvents ToolStrip2 As ToolStrip
    Friend WithEvents ToolStripDropDownButton2 As ToolStripDropDownButton
    Friend WithEvents ToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents ToolStripButton1 As ToolStripButton
    Friend WithEvents PSN As TabPage
    Friend WithEvents AddPSNTrackerToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Label7 As Label
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents PSNCamera As TabPage
    Friend WithEvents Label8 As Label
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents AddPSNCameraTrackerToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents tabArtea As TabPage
    Friend WithEvents Label10 As Label
    Friend WithEvents TextBox4 As TextBox
    Friend WithEvents AddARTEATrackerToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents SplitContainer2 As SplitContainer
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents TabPage5 As TabPage
End Class
