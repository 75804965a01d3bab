<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChannelPatch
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
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.chkHideInProgrammer = New System.Windows.Forms.CheckBox()
        Me.cmbPriority = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nudDelay = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nudOffset = New System.Windows.Forms.NumericUpDown()
        Me.chkIsSnap = New System.Windows.Forms.CheckBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.lblPrePostSimu = New System.Windows.Forms.Label()
        Me.CtProfilePreview1 = New ctProfilePreview()
        Me.txtProfileName = New System.Windows.Forms.TextBox()
        Me.btnGetProfile = New System.Windows.Forms.Button()
        Me.btnDelProfile = New System.Windows.Forms.Button()
        Me.chkUserHightLight = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtHome = New System.Windows.Forms.TextBox()
        Me.btnGetFeatureHome = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtHighLight = New System.Windows.Forms.TextBox()
        Me.btnGetFeatureHighLight = New System.Windows.Forms.Button()
        Me.chkHighLightEnabled = New System.Windows.Forms.CheckBox()
        Me.chkUserFlash = New System.Windows.Forms.CheckBox()
        Me.chkUserBlackOut = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtFlash = New System.Windows.Forms.TextBox()
        Me.btnGetFeatureFlash = New System.Windows.Forms.Button()
        Me.chkFlashEnabled = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtBlackOut = New System.Windows.Forms.TextBox()
        Me.btnGetFeatureBlackout = New System.Windows.Forms.Button()
        Me.chkBlackOutEnabled = New System.Windows.Forms.CheckBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupedListBox1 = New DControls.GroupedListBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnAddMaster = New System.Windows.Forms.ToolStripButton()
        Me.btnDeleteMaster = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnReset = New System.Windows.Forms.Button()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.nudDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 11)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.ListBox1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(808, 562)
        Me.SplitContainer1.SplitterDistance = 279
        Me.SplitContainer1.TabIndex = 3
        '
        'ListBox1
        '
        Me.ListBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.IntegralHeight = False
        Me.ListBox1.Location = New System.Drawing.Point(0, 0)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(279, 562)
        Me.ListBox1.TabIndex = 0
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer2.IsSplitterFixed = True
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.Panel2)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.TabControl1)
        Me.SplitContainer2.Size = New System.Drawing.Size(525, 562)
        Me.SplitContainer2.SplitterDistance = 360
        Me.SplitContainer2.TabIndex = 1
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.GroupBox6)
        Me.Panel2.Controls.Add(Me.GroupBox5)
        Me.Panel2.Controls.Add(Me.chkUserHightLight)
        Me.Panel2.Controls.Add(Me.GroupBox4)
        Me.Panel2.Controls.Add(Me.GroupBox3)
        Me.Panel2.Controls.Add(Me.chkUserFlash)
        Me.Panel2.Controls.Add(Me.chkUserBlackOut)
        Me.Panel2.Controls.Add(Me.GroupBox2)
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(525, 360)
        Me.Panel2.TabIndex = 0
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.chkHideInProgrammer)
        Me.GroupBox6.Controls.Add(Me.cmbPriority)
        Me.GroupBox6.Controls.Add(Me.Label2)
        Me.GroupBox6.Controls.Add(Me.nudDelay)
        Me.GroupBox6.Controls.Add(Me.Label3)
        Me.GroupBox6.Controls.Add(Me.Label1)
        Me.GroupBox6.Controls.Add(Me.nudOffset)
        Me.GroupBox6.Controls.Add(Me.chkIsSnap)
        Me.GroupBox6.Location = New System.Drawing.Point(236, 8)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(284, 343)
        Me.GroupBox6.TabIndex = 10
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Other"
        '
        'chkHideInProgrammer
        '
        Me.chkHideInProgrammer.Location = New System.Drawing.Point(6, 44)
        Me.chkHideInProgrammer.Name = "chkHideInProgrammer"
        Me.chkHideInProgrammer.Size = New System.Drawing.Size(261, 17)
        Me.chkHideInProgrammer.TabIndex = 9
        Me.chkHideInProgrammer.Text = "Hide Channel in Programmer"
        Me.chkHideInProgrammer.UseVisualStyleBackColor = True
        '
        'cmbPriority
        '
        Me.cmbPriority.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPriority.FormattingEnabled = True
        Me.cmbPriority.Location = New System.Drawing.Point(6, 79)
        Me.cmbPriority.Name = "cmbPriority"
        Me.cmbPriority.Size = New System.Drawing.Size(81, 21)
        Me.cmbPriority.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(93, 144)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(174, 17)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Delay/Preview  (-30 ... +30 sec)"
        '
        'nudDelay
        '
        Me.nudDelay.DecimalPlaces = 2
        Me.nudDelay.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudDelay.Location = New System.Drawing.Point(6, 142)
        Me.nudDelay.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudDelay.Minimum = New Decimal(New Integer() {30, 0, 0, -2147483648})
        Me.nudDelay.Name = "nudDelay"
        Me.nudDelay.Size = New System.Drawing.Size(81, 20)
        Me.nudDelay.TabIndex = 6
        Me.nudDelay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(93, 82)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(174, 16)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Channel Priority"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(93, 114)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(174, 16)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Offset (-100% ... +100%)"
        '
        'nudOffset
        '
        Me.nudOffset.DecimalPlaces = 3
        Me.nudOffset.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudOffset.Location = New System.Drawing.Point(6, 110)
        Me.nudOffset.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147352576})
        Me.nudOffset.Name = "nudOffset"
        Me.nudOffset.Size = New System.Drawing.Size(81, 20)
        Me.nudOffset.TabIndex = 4
        Me.nudOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkIsSnap
        '
        Me.chkIsSnap.Location = New System.Drawing.Point(6, 21)
        Me.chkIsSnap.Name = "chkIsSnap"
        Me.chkIsSnap.Size = New System.Drawing.Size(261, 17)
        Me.chkIsSnap.TabIndex = 3
        Me.chkIsSnap.Text = "Snap  ( no Fade Times )"
        Me.chkIsSnap.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.lblPrePostSimu)
        Me.GroupBox5.Controls.Add(Me.CtProfilePreview1)
        Me.GroupBox5.Controls.Add(Me.txtProfileName)
        Me.GroupBox5.Controls.Add(Me.btnGetProfile)
        Me.GroupBox5.Controls.Add(Me.btnDelProfile)
        Me.GroupBox5.Location = New System.Drawing.Point(26, 244)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(204, 107)
        Me.GroupBox5.TabIndex = 9
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Profile"
        '
        'lblPrePostSimu
        '
        Me.lblPrePostSimu.Location = New System.Drawing.Point(72, 81)
        Me.lblPrePostSimu.Name = "lblPrePostSimu"
        Me.lblPrePostSimu.Size = New System.Drawing.Size(123, 17)
        Me.lblPrePostSimu.TabIndex = 8
        Me.lblPrePostSimu.Text = "none"
        '
        'CtProfilePreview1
        '
        Me.CtProfilePreview1.Location = New System.Drawing.Point(6, 43)
        Me.CtProfilePreview1.Name = "CtProfilePreview1"
        Me.CtProfilePreview1.Size = New System.Drawing.Size(55, 55)
        Me.CtProfilePreview1.TabIndex = 3
        '
        'txtProfileName
        '
        Me.txtProfileName.Location = New System.Drawing.Point(6, 19)
        Me.txtProfileName.Name = "txtProfileName"
        Me.txtProfileName.ReadOnly = True
        Me.txtProfileName.Size = New System.Drawing.Size(189, 20)
        Me.txtProfileName.TabIndex = 1
        '
        'btnGetProfile
        '
        Me.btnGetProfile.Image = Global.Depence_2.My.Resources.Resources.AddNew
        Me.btnGetProfile.Location = New System.Drawing.Point(117, 43)
        Me.btnGetProfile.Name = "btnGetProfile"
        Me.btnGetProfile.Size = New System.Drawing.Size(37, 22)
        Me.btnGetProfile.TabIndex = 2
        Me.btnGetProfile.UseVisualStyleBackColor = True
        '
        'btnDelProfile
        '
        Me.btnDelProfile.Image = Global.Depence_2.My.Resources.Resources.Delete_16px
        Me.btnDelProfile.Location = New System.Drawing.Point(158, 43)
        Me.btnDelProfile.Name = "btnDelProfile"
        Me.btnDelProfile.Size = New System.Drawing.Size(37, 22)
        Me.btnDelProfile.TabIndex = 2
        Me.btnDelProfile.UseVisualStyleBackColor = True
        '
        'chkUserHightLight
        '
        Me.chkUserHightLight.AutoSize = True
        Me.chkUserHightLight.Location = New System.Drawing.Point(18, 67)
        Me.chkUserHightLight.Name = "chkUserHightLight"
        Me.chkUserHightLight.Size = New System.Drawing.Size(15, 14)
        Me.chkUserHightLight.TabIndex = 4
        Me.chkUserHightLight.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtHome)
        Me.GroupBox4.Controls.Add(Me.btnGetFeatureHome)
        Me.GroupBox4.Location = New System.Drawing.Point(26, 8)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(204, 53)
        Me.GroupBox4.TabIndex = 8
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "DMX Home"
        '
        'txtHome
        '
        Me.txtHome.Location = New System.Drawing.Point(8, 24)
        Me.txtHome.Name = "txtHome"
        Me.txtHome.Size = New System.Drawing.Size(60, 20)
        Me.txtHome.TabIndex = 1
        Me.txtHome.Text = "255"
        Me.txtHome.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnGetFeatureHome
        '
        Me.btnGetFeatureHome.Location = New System.Drawing.Point(74, 24)
        Me.btnGetFeatureHome.Name = "btnGetFeatureHome"
        Me.btnGetFeatureHome.Size = New System.Drawing.Size(47, 20)
        Me.btnGetFeatureHome.TabIndex = 2
        Me.btnGetFeatureHome.Text = "?"
        Me.btnGetFeatureHome.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtHighLight)
        Me.GroupBox3.Controls.Add(Me.btnGetFeatureHighLight)
        Me.GroupBox3.Controls.Add(Me.chkHighLightEnabled)
        Me.GroupBox3.Enabled = False
        Me.GroupBox3.Location = New System.Drawing.Point(26, 67)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(204, 53)
        Me.GroupBox3.TabIndex = 7
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "DMX HighLight / Full open"
        '
        'txtHighLight
        '
        Me.txtHighLight.Location = New System.Drawing.Point(7, 22)
        Me.txtHighLight.Name = "txtHighLight"
        Me.txtHighLight.Size = New System.Drawing.Size(60, 20)
        Me.txtHighLight.TabIndex = 1
        Me.txtHighLight.Text = "255"
        Me.txtHighLight.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnGetFeatureHighLight
        '
        Me.btnGetFeatureHighLight.Location = New System.Drawing.Point(73, 22)
        Me.btnGetFeatureHighLight.Name = "btnGetFeatureHighLight"
        Me.btnGetFeatureHighLight.Size = New System.Drawing.Size(47, 20)
        Me.btnGetFeatureHighLight.TabIndex = 2
        Me.btnGetFeatureHighLight.Text = "?"
        Me.btnGetFeatureHighLight.UseVisualStyleBackColor = True
        '
        'chkHighLightEnabled
        '
        Me.chkHighLightEnabled.AutoSize = True
        Me.chkHighLightEnabled.Location = New System.Drawing.Point(135, 24)
        Me.chkHighLightEnabled.Name = "chkHighLightEnabled"
        Me.chkHighLightEnabled.Size = New System.Drawing.Size(64, 17)
        Me.chkHighLightEnabled.TabIndex = 3
        Me.chkHighLightEnabled.Text = "enabled"
        Me.chkHighLightEnabled.UseVisualStyleBackColor = True
        '
        'chkUserFlash
        '
        Me.chkUserFlash.AutoSize = True
        Me.chkUserFlash.Location = New System.Drawing.Point(18, 185)
        Me.chkUserFlash.Name = "chkUserFlash"
        Me.chkUserFlash.Size = New System.Drawing.Size(15, 14)
        Me.chkUserFlash.TabIndex = 4
        Me.chkUserFlash.UseVisualStyleBackColor = True
        '
        'chkUserBlackOut
        '
        Me.chkUserBlackOut.AutoSize = True
        Me.chkUserBlackOut.Location = New System.Drawing.Point(18, 126)
        Me.chkUserBlackOut.Name = "chkUserBlackOut"
        Me.chkUserBlackOut.Size = New System.Drawing.Size(15, 14)
        Me.chkUserBlackOut.TabIndex = 4
        Me.chkUserBlackOut.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtFlash)
        Me.GroupBox2.Controls.Add(Me.btnGetFeatureFlash)
        Me.GroupBox2.Controls.Add(Me.chkFlashEnabled)
        Me.GroupBox2.Enabled = False
        Me.GroupBox2.Location = New System.Drawing.Point(26, 185)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(204, 53)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "DMX Flash"
        '
        'txtFlash
        '
        Me.txtFlash.Location = New System.Drawing.Point(6, 24)
        Me.txtFlash.Name = "txtFlash"
        Me.txtFlash.Size = New System.Drawing.Size(60, 20)
        Me.txtFlash.TabIndex = 1
        Me.txtFlash.Text = "255"
        Me.txtFlash.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnGetFeatureFlash
        '
        Me.btnGetFeatureFlash.Location = New System.Drawing.Point(72, 24)
        Me.btnGetFeatureFlash.Name = "btnGetFeatureFlash"
        Me.btnGetFeatureFlash.Size = New System.Drawing.Size(47, 20)
        Me.btnGetFeatureFlash.TabIndex = 2
        Me.btnGetFeatureFlash.Text = "?"
        Me.btnGetFeatureFlash.UseVisualStyleBackColor = True
        '
        'chkFlashEnabled
        '
        Me.chkFlashEnabled.AutoSize = True
        Me.chkFlashEnabled.Location = New System.Drawing.Point(134, 26)
        Me.chkFlashEnabled.Name = "chkFlashEnabled"
        Me.chkFlashEnabled.Size = New System.Drawing.Size(64, 17)
        Me.chkFlashEnabled.TabIndex = 3
        Me.chkFlashEnabled.Text = "enabled"
        Me.chkFlashEnabled.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtBlackOut)
        Me.GroupBox1.Controls.Add(Me.btnGetFeatureBlackout)
        Me.GroupBox1.Controls.Add(Me.chkBlackOutEnabled)
        Me.GroupBox1.Enabled = False
        Me.GroupBox1.Location = New System.Drawing.Point(26, 126)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(204, 53)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "DMX Blackout"
        '
        'txtBlackOut
        '
        Me.txtBlackOut.Location = New System.Drawing.Point(7, 24)
        Me.txtBlackOut.Name = "txtBlackOut"
        Me.txtBlackOut.Size = New System.Drawing.Size(60, 20)
        Me.txtBlackOut.TabIndex = 1
        Me.txtBlackOut.Text = "255"
        Me.txtBlackOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnGetFeatureBlackout
        '
        Me.btnGetFeatureBlackout.Location = New System.Drawing.Point(73, 24)
        Me.btnGetFeatureBlackout.Name = "btnGetFeatureBlackout"
        Me.btnGetFeatureBlackout.Size = New System.Drawing.Size(47, 20)
        Me.btnGetFeatureBlackout.TabIndex = 2
        Me.btnGetFeatureBlackout.Text = "?"
        Me.btnGetFeatureBlackout.UseVisualStyleBackColor = True
        '
        'chkBlackOutEnabled
        '
        Me.chkBlackOutEnabled.AutoSize = True
        Me.chkBlackOutEnabled.Location = New System.Drawing.Point(135, 26)
        Me.chkBlackOutEnabled.Name = "chkBlackOutEnabled"
        Me.chkBlackOutEnabled.Size = New System.Drawing.Size(64, 17)
        Me.chkBlackOutEnabled.TabIndex = 3
        Me.chkBlackOutEnabled.Text = "enabled"
        Me.chkBlackOutEnabled.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(525, 198)
        Me.TabControl1.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupedListBox1)
        Me.TabPage1.Controls.Add(Me.ToolStrip1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(517, 172)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Virtual Masters"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupedListBox1
        '
        Me.GroupedListBox1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.GroupedListBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupedListBox1.HeaderFont = New System.Drawing.Font("Source Sans Pro", 11.0!)
        Me.GroupedListBox1.HideScrollBarOnMouseLeave = False
        Me.GroupedListBox1.Location = New System.Drawing.Point(3, 28)
        Me.GroupedListBox1.Name = "GroupedListBox1"
        Me.GroupedListBox1.Selectable = True
        Me.GroupedListBox1.SelectedIndex = -1
        Me.GroupedListBox1.ShowImages = True
        Me.GroupedListBox1.ShowItemButtons = True
        Me.GroupedListBox1.Size = New System.Drawing.Size(511, 141)
        Me.GroupedListBox1.SubTextFont = New System.Drawing.Font("Source Sans Pro", 8.0!)
        Me.GroupedListBox1.TabIndex = 1
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAddMaster, Me.btnDeleteMaster})
        Me.ToolStrip1.Location = New System.Drawing.Point(3, 3)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(511, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnAddMaster
        '
        Me.btnAddMaster.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAddMaster.Image = Global.Depence_2.My.Resources.Resources.AddNew
        Me.btnAddMaster.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAddMaster.Name = "btnAddMaster"
        Me.btnAddMaster.Size = New System.Drawing.Size(23, 22)
        Me.btnAddMaster.Text = "ToolStripButton1"
        '
        'btnDeleteMaster
        '
        Me.btnDeleteMaster.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDeleteMaster.Image = Global.Depence_2.My.Resources.Resources.Delete_16px
        Me.btnDeleteMaster.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDeleteMaster.Name = "btnDeleteMaster"
        Me.btnDeleteMaster.Size = New System.Drawing.Size(23, 22)
        Me.btnDeleteMaster.Text = "ToolStripButton2"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.SplitContainer1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(814, 616)
        Me.TableLayoutPanel1.TabIndex = 4
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnReset)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 579)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(808, 34)
        Me.Panel1.TabIndex = 4
        '
        'btnClose
        '
        Me.btnClose.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(367, 6)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnReset
        '
        Me.btnReset.Location = New System.Drawing.Point(3, 6)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(121, 23)
        Me.btnReset.TabIndex = 3
        Me.btnReset.Text = "Reset all"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'frmChannelPatch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(814, 616)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(822, 453)
        Me.Name = "frmChannelPatch"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fixture Channel Patch"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.nudDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOffset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents GroupedListBox1 As DControls.GroupedListBox
    Friend WithEvents btnAddMaster As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDeleteMaster As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents btnDelProfile As System.Windows.Forms.Button
    Friend WithEvents btnGetProfile As System.Windows.Forms.Button
    Friend WithEvents txtProfileName As System.Windows.Forms.TextBox
    Friend WithEvents CtProfilePreview1 As ctProfilePreview
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents chkIsSnap As System.Windows.Forms.CheckBox
    Friend WithEvents chkFlashEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents chkBlackOutEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents btnGetFeatureFlash As System.Windows.Forms.Button
    Friend WithEvents btnGetFeatureBlackout As System.Windows.Forms.Button
    Friend WithEvents btnGetFeatureHome As System.Windows.Forms.Button
    Friend WithEvents txtFlash As System.Windows.Forms.TextBox
    Friend WithEvents txtBlackOut As System.Windows.Forms.TextBox
    Friend WithEvents txtHome As System.Windows.Forms.TextBox
    Friend WithEvents chkHighLightEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents btnGetFeatureHighLight As System.Windows.Forms.Button
    Friend WithEvents txtHighLight As System.Windows.Forms.TextBox
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkUserHightLight As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents chkUserFlash As System.Windows.Forms.CheckBox
    Friend WithEvents chkUserBlackOut As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nudOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nudDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmbPriority As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblPrePostSimu As System.Windows.Forms.Label
    Friend WithEvents chkHideInProgrammer As System.Windows.Forms.CheckBox
End Class
