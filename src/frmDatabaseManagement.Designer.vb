Partial Class frmDatabaseManagement
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim LinedTabSelectorItem1 As DControls.LinedTabSelectorItem = New DControls.LinedTabSelectorItem()
        Dim LinedTabSelectorItem2 As DControls.LinedTabSelectorItem = New DControls.LinedTabSelectorItem()
        Dim LinedTabSelectorItem3 As DControls.LinedTabSelectorItem = New DControls.LinedTabSelectorItem()
        Dim LinedTabSelectorItem4 As DControls.LinedTabSelectorItem = New DControls.LinedTabSelectorItem()
        Dim LinedTabSelectorItem5 As DControls.LinedTabSelectorItem = New DControls.LinedTabSelectorItem()
        Dim LinedTabSelectorItem6 As DControls.LinedTabSelectorItem = New DControls.LinedTabSelectorItem()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnNewAsset = New System.Windows.Forms.Button()
        Me.btnLoad = New System.Windows.Forms.Button()
        Me.btnVisibility = New System.Windows.Forms.Button()
        Me.btnEditAsset = New System.Windows.Forms.Button()
        Me.btnDuplicate = New System.Windows.Forms.Button()
        Me.btnHistory = New System.Windows.Forms.Button()
        Me.btnDelAsset = New System.Windows.Forms.Button()
        Me.btnState = New System.Windows.Forms.Button()
        Me.DGV1 = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colLastChanged = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colVisibleFor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AssetContext = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lbUsername = New System.Windows.Forms.Label()
        Me.LinedTabSelector1 = New DControls.LinedTabSelector()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.DGVOpenAssets = New System.Windows.Forms.DataGridView()
        Me.colAsset = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLastUpdate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnGetWorkHour = New System.Windows.Forms.Button()
        Me.lblWorkFixtureName = New System.Windows.Forms.Label()
        Me.txtWorkFixtureName = New System.Windows.Forms.TextBox()
        Me.btnEndWork = New System.Windows.Forms.Button()
        Me.btnBeginWork = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.DGV_Report = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFixtures = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colModels = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMaterials = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DGV_Cloud = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.DGV_User = New System.Windows.Forms.DataGridView()
        Me.colUsername = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colInitials = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colActive = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colAdmin = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.btnShowWorkTime = New System.Windows.Forms.Button()
        Me.btnAddUser = New System.Windows.Forms.Button()
        Me.btnEditUser = New System.Windows.Forms.Button()
        Me.btnUSerCert = New System.Windows.Forms.Button()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.viewReleaseItems = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colState = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.btnRelease = New System.Windows.Forms.Button()
        Me.btnCarallonImport = New System.Windows.Forms.Button()
        Me.btnCleanFTP = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btnCheckRelease = New System.Windows.Forms.Button()
        Me.btnShowLocked = New System.Windows.Forms.Button()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer()
        Me.dgvUser2 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewCheckBoxColumn2 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvTime = New DevExpress.XtraGrid.GridControl()
        Me.dgvTimeView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnExportTable = New System.Windows.Forms.Button()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AssetContext.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.DGVOpenAssets, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.DGV_Report, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.DGV_Cloud, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        CType(Me.DGV_User, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        CType(Me.viewReleaseItems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        CType(Me.dgvUser2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvTimeView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        Me.SuspendLayout()
        'SplitContainer2
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(4, 5)
        Me.SplitContainer2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.SplitContainer2.Name = "SplitContainer2"
        'SplitContainer2.Panel1
        Me.SplitContainer2.Panel1.Controls.Add(Me.TreeView1)
        'SplitContainer2.Panel2
        Me.SplitContainer2.Panel2.Controls.Add(Me.TableLayoutPanel2)
        Me.SplitContainer2.Size = New System.Drawing.Size(1764, 955)
        Me.SplitContainer2.SplitterDistance = 545
        Me.SplitContainer2.SplitterWidth = 6
        Me.SplitContainer2.TabIndex = 0
        'TreeView1
        Me.TreeView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView1.Font = New System.Drawing.Font("Source Sans Pro", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView1.HideSelection = False
        Me.TreeView1.Location = New System.Drawing.Point(0, 0)
        Me.TreeView1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.ShowLines = False
        Me.TreeView1.Size = New System.Drawing.Size(545, 955)
        Me.TreeView1.TabIndex = 0
        'TableLayoutPanel2
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel3, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.DGV1, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 68.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(1213, 955)
        Me.TableLayoutPanel2.TabIndex = 8
        'TableLayoutPanel3
        Me.TableLayoutPanel3.ColumnCount = 8
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 13.56852!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.85482!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.63365!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 13.97558!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.41791!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.44776!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel3.Controls.Add(Me.btnNewAsset, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.btnLoad, 7, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.btnVisibility, 6, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.btnEditAsset, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.btnDuplicate, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.btnHistory, 5, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.btnDelAsset, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.btnState, 4, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(4, 892)
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(1205, 58)
        Me.TableLayoutPanel3.TabIndex = 0
        'btnNewAsset
        Me.btnNewAsset.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnNewAsset.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnNewAsset.Image = Global.Depence_2.My.Resources.Resources.NewAsset_16px2
        Me.btnNewAsset.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnNewAsset.Location = New System.Drawing.Point(4, 5)
        Me.btnNewAsset.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnNewAsset.Name = "btnNewAsset"
        Me.btnNewAsset.Size = New System.Drawing.Size(155, 48)
        Me.btnNewAsset.TabIndex = 3
        Me.btnNewAsset.Text = "New Asset..."
        Me.btnNewAsset.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnNewAsset.UseCompatibleTextRendering = True
        Me.btnNewAsset.UseVisualStyleBackColor = True
        'btnLoad
        Me.btnLoad.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnLoad.Font = New System.Drawing.Font("Source Sans Pro", 9.749999!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoad.Image = Global.Depence_2.My.Resources.Resources.OpenAsset_16px
        Me.btnLoad.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnLoad.Location = New System.Drawing.Point(1055, 5)
        Me.btnLoad.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnLoad.Name = "btnLoad"
        Me.btnLoad.Size = New System.Drawing.Size(146, 48)
        Me.btnLoad.TabIndex = 6
        Me.btnLoad.Text = "Load..."
        Me.btnLoad.UseCompatibleTextRendering = True
        Me.btnLoad.UseVisualStyleBackColor = True
        'btnVisibility
        Me.btnVisibility.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnVisibility.Location = New System.Drawing.Point(905, 5)
        Me.btnVisibility.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnVisibility.Name = "btnVisibility"
        Me.btnVisibility.Size = New System.Drawing.Size(142, 48)
        Me.btnVisibility.TabIndex = 7
        Me.btnVisibility.Text = "Set Visibility "
        Me.btnVisibility.UseCompatibleTextRendering = True
        Me.btnVisibility.UseVisualStyleBackColor = True
        'btnEditAsset
        Me.btnEditAsset.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnEditAsset.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnEditAsset.Image = Global.Depence_2.My.Resources.Resources.Settings_16px
        Me.btnEditAsset.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEditAsset.Location = New System.Drawing.Point(167, 5)
        Me.btnEditAsset.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnEditAsset.Name = "btnEditAsset"
        Me.btnEditAsset.Size = New System.Drawing.Size(122, 48)
        Me.btnEditAsset.TabIndex = 4
        Me.btnEditAsset.Text = "Settings"
        Me.btnEditAsset.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEditAsset.UseCompatibleTextRendering = True
        Me.btnEditAsset.UseVisualStyleBackColor = True
        'btnDuplicate
        Me.btnDuplicate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnDuplicate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnDuplicate.Image = Global.Depence_2.My.Resources.Resources.Duplicate_16px
        Me.btnDuplicate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDuplicate.Location = New System.Drawing.Point(297, 5)
        Me.btnDuplicate.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnDuplicate.Name = "btnDuplicate"
        Me.btnDuplicate.Size = New System.Drawing.Size(108, 48)
        Me.btnDuplicate.TabIndex = 4
        Me.btnDuplicate.Text = "Clone"
        Me.btnDuplicate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDuplicate.UseCompatibleTextRendering = True
        Me.btnDuplicate.UseVisualStyleBackColor = True
        'btnHistory
        Me.btnHistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnHistory.Location = New System.Drawing.Point(779, 5)
        Me.btnHistory.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnHistory.Name = "btnHistory"
        Me.btnHistory.Size = New System.Drawing.Size(118, 48)
        Me.btnHistory.TabIndex = 1
        Me.btnHistory.Text = "History"
        Me.btnHistory.UseCompatibleTextRendering = True
        Me.btnHistory.UseVisualStyleBackColor = True
        'btnDelAsset
        Me.btnDelAsset.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnDelAsset.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnDelAsset.Image = Global.Depence_2.My.Resources.Resources.Delete_16px
        Me.btnDelAsset.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDelAsset.Location = New System.Drawing.Point(413, 5)
        Me.btnDelAsset.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnDelAsset.Name = "btnDelAsset"
        Me.btnDelAsset.Size = New System.Drawing.Size(160, 48)
        Me.btnDelAsset.TabIndex = 5
        Me.btnDelAsset.Text = "Delete Asset"
        Me.btnDelAsset.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDelAsset.UseCompatibleTextRendering = True
        Me.btnDelAsset.UseVisualStyleBackColor = True
        'btnState
        Me.btnState.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnState.Location = New System.Drawing.Point(581, 5)
        Me.btnState.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnState.Name = "btnState"
        Me.btnState.Size = New System.Drawing.Size(190, 48)
        Me.btnState.TabIndex = 1
        Me.btnState.Text = "Change Edit State"
        Me.btnState.UseCompatibleTextRendering = True
        Me.btnState.UseVisualStyleBackColor = True
        'DGV1
        Me.DGV1.AllowUserToAddRows = False
        Me.DGV1.AllowUserToDeleteRows = False
        Me.DGV1.AllowUserToResizeRows = False
        Me.DGV1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGV1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.DGV1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Source Sans Pro", 9.749999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGV1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column4, Me.Column5, Me.Column3, Me.colLastChanged, Me.colVisibleFor})
        Me.DGV1.ContextMenuStrip = Me.AssetContext
        Me.DGV1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGV1.Location = New System.Drawing.Point(4, 5)
        Me.DGV1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.DGV1.Name = "DGV1"
        Me.DGV1.ReadOnly = True
        Me.DGV1.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Source Sans Pro", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.ControlLightLight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV1.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DGV1.RowHeadersVisible = False
        Me.DGV1.RowHeadersWidth = 62
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Source Sans Pro", 9.749999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGV1.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.DGV1.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.SystemColors.ControlLightLight
        Me.DGV1.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.White
        Me.DGV1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV1.Size = New System.Drawing.Size(1205, 877)
        Me.DGV1.TabIndex = 0
        'Column1
        Me.Column1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Source Sans Pro", 9.749999!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle9
        Me.Column1.HeaderText = "Asset Name"
        Me.Column1.MinimumWidth = 8
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        'Column2
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle10
        Me.Column2.HeaderText = "State"
        Me.Column2.MinimumWidth = 8
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 60
        'Column4
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle11
        Me.Column4.HeaderText = "Priority"
        Me.Column4.MinimumWidth = 8
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Width = 50
        'Column5
        Me.Column5.HeaderText = "Detailed 3D Model"
        Me.Column5.MinimumWidth = 8
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Width = 60
        'Column3
        Me.Column3.HeaderText = "Correct Photometrics"
        Me.Column3.MinimumWidth = 8
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 150
        'colLastChanged
        Me.colLastChanged.HeaderText = "Last changed"
        Me.colLastChanged.MinimumWidth = 8
        Me.colLastChanged.Name = "colLastChanged"
        Me.colLastChanged.ReadOnly = True
        Me.colLastChanged.Width = 160
        'colVisibleFor
        Me.colVisibleFor.HeaderText = "Visible"
        Me.colVisibleFor.MinimumWidth = 8
        Me.colVisibleFor.Name = "colVisibleFor"
        Me.colVisibleFor.ReadOnly = True
        Me.colVisibleFor.Width = 50
        'AssetContext
        Me.AssetContext.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.AssetContext.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CutToolStripMenuItem, Me.PasteToolStripMenuItem})
        Me.AssetContext.Name = "AssetContext"
        Me.AssetContext.Size = New System.Drawing.Size(126, 68)
        'CutToolStripMenuItem
        Me.CutToolStripMenuItem.Name = "CutToolStripMenuItem"
        Me.CutToolStripMenuItem.Size = New System.Drawing.Size(125, 32)
        Me.CutToolStripMenuItem.Text = "Cut"
        'PasteToolStripMenuItem
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(125, 32)
        Me.PasteToolStripMenuItem.Text = "Paste"
        'Panel1
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.lbUsername)
        Me.Panel1.Controls.Add(Me.LinedTabSelector1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1782, 66)
        Me.Panel1.TabIndex = 1
        'PictureBox1
        Me.PictureBox1.BackgroundImage = Global.Depence_2.My.Resources.Resources.User
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(1728, 22)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(24, 25)
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        'lbUsername
        Me.lbUsername.Font = New System.Drawing.Font("Source Sans Pro", 9.749999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbUsername.Location = New System.Drawing.Point(1478, 0)
        Me.lbUsername.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbUsername.Name = "lbUsername"
        Me.lbUsername.Size = New System.Drawing.Size(243, 66)
        Me.lbUsername.TabIndex = 1
        Me.lbUsername.Text = "User Name"
        Me.lbUsername.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'LinedTabSelector1
        Me.LinedTabSelector1.AnimateIndicator = True
        Me.LinedTabSelector1.Font = New System.Drawing.Font("Source Sans Pro", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinedTabSelector1.ForeColor = System.Drawing.Color.White
        Me.LinedTabSelector1.ItemPadding = 10
        LinedTabSelectorItem1.Text = "My Open Assets"
        LinedTabSelectorItem1.Visible = True
        LinedTabSelectorItem2.Text = "Asset Management"
        LinedTabSelectorItem2.Visible = True
        LinedTabSelectorItem3.Text = "User Requests"
        LinedTabSelectorItem3.Visible = True
        LinedTabSelectorItem4.Text = "Report"
        LinedTabSelectorItem4.Visible = True
        LinedTabSelectorItem5.Text = "Administrator"
        LinedTabSelectorItem5.Visible = True
        LinedTabSelectorItem6.Text = "Time Record"
        LinedTabSelectorItem6.Visible = True
        Me.LinedTabSelector1.Items.Add(LinedTabSelectorItem1)
        Me.LinedTabSelector1.Items.Add(LinedTabSelectorItem2)
        Me.LinedTabSelector1.Items.Add(LinedTabSelectorItem3)
        Me.LinedTabSelector1.Items.Add(LinedTabSelectorItem4)
        Me.LinedTabSelector1.Items.Add(LinedTabSelectorItem5)
        Me.LinedTabSelector1.Items.Add(LinedTabSelectorItem6)
        Me.LinedTabSelector1.Location = New System.Drawing.Point(422, 6)
        Me.LinedTabSelector1.Margin = New System.Windows.Forms.Padding(6)
        Me.LinedTabSelector1.Name = "LinedTabSelector1"
        Me.LinedTabSelector1.SelectedIndex = 0
        Me.LinedTabSelector1.Size = New System.Drawing.Size(1064, 49)
        Me.LinedTabSelector1.TabIndex = 0
        'TabControl1
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 66)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1782, 1218)
        Me.TabControl1.TabIndex = 2
        'TabPage1
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 29)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabPage1.Size = New System.Drawing.Size(1772, 965)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Open Assets"
        Me.TabPage1.UseVisualStyleBackColor = True
        'TableLayoutPanel1
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 450.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.DGVOpenAssets, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(4, 5)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1764, 955)
        Me.TableLayoutPanel1.TabIndex = 1
        'DGVOpenAssets
        Me.DGVOpenAssets.AllowUserToAddRows = False
        Me.DGVOpenAssets.AllowUserToDeleteRows = False
        Me.DGVOpenAssets.AllowUserToResizeColumns = False
        Me.DGVOpenAssets.AllowUserToResizeRows = False
        Me.DGVOpenAssets.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DGVOpenAssets.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGVOpenAssets.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Source Sans Pro", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVOpenAssets.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.DGVOpenAssets.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVOpenAssets.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colAsset, Me.colLastUpdate})
        Me.DGVOpenAssets.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGVOpenAssets.Location = New System.Drawing.Point(4, 5)
        Me.DGVOpenAssets.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.DGVOpenAssets.Name = "DGVOpenAssets"
        Me.DGVOpenAssets.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.DGVOpenAssets.RowHeadersVisible = False
        Me.DGVOpenAssets.RowHeadersWidth = 62
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Source Sans Pro", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.DGVOpenAssets.RowsDefaultCellStyle = DataGridViewCellStyle13
        Me.DGVOpenAssets.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGVOpenAssets.Size = New System.Drawing.Size(1306, 945)
        Me.DGVOpenAssets.TabIndex = 0
        'colAsset
        Me.colAsset.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colAsset.HeaderText = "Asset"
        Me.colAsset.MinimumWidth = 8
        Me.colAsset.Name = "colAsset"
        Me.colAsset.ReadOnly = True
        'colLastUpdate
        Me.colLastUpdate.HeaderText = "Last Updated"
        Me.colLastUpdate.MinimumWidth = 8
        Me.colLastUpdate.Name = "colLastUpdate"
        Me.colLastUpdate.ReadOnly = True
        Me.colLastUpdate.Width = 250
        'Panel2
        Me.Panel2.Controls.Add(Me.btnGetWorkHour)
        Me.Panel2.Controls.Add(Me.lblWorkFixtureName)
        Me.Panel2.Controls.Add(Me.txtWorkFixtureName)
        Me.Panel2.Controls.Add(Me.btnEndWork)
        Me.Panel2.Controls.Add(Me.btnBeginWork)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(1318, 5)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(442, 945)
        Me.Panel2.TabIndex = 1
        'btnGetWorkHour
        Me.btnGetWorkHour.Location = New System.Drawing.Point(45, 517)
        Me.btnGetWorkHour.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnGetWorkHour.Name = "btnGetWorkHour"
        Me.btnGetWorkHour.Size = New System.Drawing.Size(339, 106)
        Me.btnGetWorkHour.TabIndex = 4
        Me.btnGetWorkHour.Text = "Check my month hour"
        Me.btnGetWorkHour.UseVisualStyleBackColor = True
        'lblWorkFixtureName
        Me.lblWorkFixtureName.AutoSize = True
        Me.lblWorkFixtureName.Location = New System.Drawing.Point(42, 406)
        Me.lblWorkFixtureName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblWorkFixtureName.Name = "lblWorkFixtureName"
        Me.lblWorkFixtureName.Size = New System.Drawing.Size(292, 20)
        Me.lblWorkFixtureName.TabIndex = 3
        Me.lblWorkFixtureName.Text = "Insert short Fixture Name you have work"
        'txtWorkFixtureName
        Me.txtWorkFixtureName.Location = New System.Drawing.Point(46, 431)
        Me.txtWorkFixtureName.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtWorkFixtureName.Name = "txtWorkFixtureName"
        Me.txtWorkFixtureName.Size = New System.Drawing.Size(336, 26)
        Me.txtWorkFixtureName.TabIndex = 2
        'btnEndWork
        Me.btnEndWork.Location = New System.Drawing.Point(46, 268)
        Me.btnEndWork.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnEndWork.Name = "btnEndWork"
        Me.btnEndWork.Size = New System.Drawing.Size(339, 106)
        Me.btnEndWork.TabIndex = 1
        Me.btnEndWork.Text = "Press to end Work"
        Me.btnEndWork.UseVisualStyleBackColor = True
        'btnBeginWork
        Me.btnBeginWork.Location = New System.Drawing.Point(46, 103)
        Me.btnBeginWork.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnBeginWork.Name = "btnBeginWork"
        Me.btnBeginWork.Size = New System.Drawing.Size(339, 106)
        Me.btnBeginWork.TabIndex = 0
        Me.btnBeginWork.Text = "Press to begin Work"
        Me.btnBeginWork.UseVisualStyleBackColor = True
        'TabPage2
        Me.TabPage2.Controls.Add(Me.SplitContainer2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 29)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabPage2.Size = New System.Drawing.Size(1772, 965)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Asset Management"
        Me.TabPage2.UseVisualStyleBackColor = True
        'TabPage3
        Me.TabPage3.Location = New System.Drawing.Point(4, 29)
        Me.TabPage3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabPage3.Size = New System.Drawing.Size(1772, 965)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "User Requests"
        Me.TabPage3.UseVisualStyleBackColor = True
        'TabPage4
        Me.TabPage4.Controls.Add(Me.TableLayoutPanel6)
        Me.TabPage4.Location = New System.Drawing.Point(4, 29)
        Me.TabPage4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabPage4.Size = New System.Drawing.Size(1772, 965)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Report"
        Me.TabPage4.UseVisualStyleBackColor = True
        'TableLayoutPanel6
        Me.TableLayoutPanel6.ColumnCount = 1
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.Button1, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.SplitContainer1, 0, 1)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(4, 5)
        Me.TableLayoutPanel6.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 2
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 62.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(1764, 955)
        Me.TableLayoutPanel6.TabIndex = 6
        'Button1
        Me.Button1.Location = New System.Drawing.Point(4, 5)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(178, 52)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "Load Statistics"
        Me.Button1.UseVisualStyleBackColor = True
        'SplitContainer1
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(4, 67)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.SplitContainer1.Name = "SplitContainer1"
        'SplitContainer1.Panel1
        Me.SplitContainer1.Panel1.Controls.Add(Me.TableLayoutPanel4)
        'SplitContainer1.Panel2
        Me.SplitContainer1.Panel2.Controls.Add(Me.TableLayoutPanel5)
        Me.SplitContainer1.Size = New System.Drawing.Size(1756, 883)
        Me.SplitContainer1.SplitterDistance = 1094
        Me.SplitContainer1.SplitterWidth = 6
        Me.SplitContainer1.TabIndex = 5
        'TableLayoutPanel4
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.DGV_Report, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 2
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 54.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(1094, 883)
        Me.TableLayoutPanel4.TabIndex = 0
        'DGV_Report
        Me.DGV_Report.AllowUserToAddRows = False
        Me.DGV_Report.AllowUserToDeleteRows = False
        Me.DGV_Report.AllowUserToResizeColumns = False
        Me.DGV_Report.AllowUserToResizeRows = False
        Me.DGV_Report.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DGV_Report.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGV_Report.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Source Sans Pro", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Report.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DGV_Report.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Report.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.colFixtures, Me.colModels, Me.colMaterials, Me.colTotal})
        Me.DGV_Report.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGV_Report.Location = New System.Drawing.Point(4, 59)
        Me.DGV_Report.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.DGV_Report.Name = "DGV_Report"
        Me.DGV_Report.ReadOnly = True
        Me.DGV_Report.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.DGV_Report.RowHeadersVisible = False
        Me.DGV_Report.RowHeadersWidth = 62
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Source Sans Pro", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.DGV_Report.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.DGV_Report.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_Report.Size = New System.Drawing.Size(1086, 819)
        Me.DGV_Report.TabIndex = 2
        'DataGridViewTextBoxColumn1
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn1.HeaderText = "Username"
        Me.DataGridViewTextBoxColumn1.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        'colFixtures
        Me.colFixtures.HeaderText = "Fixtures"
        Me.colFixtures.MinimumWidth = 8
        Me.colFixtures.Name = "colFixtures"
        Me.colFixtures.ReadOnly = True
        Me.colFixtures.Width = 150
        'colModels
        Me.colModels.HeaderText = "Models"
        Me.colModels.MinimumWidth = 8
        Me.colModels.Name = "colModels"
        Me.colModels.ReadOnly = True
        Me.colModels.Width = 150
        'colMaterials
        Me.colMaterials.HeaderText = "Materials"
        Me.colMaterials.MinimumWidth = 8
        Me.colMaterials.Name = "colMaterials"
        Me.colMaterials.ReadOnly = True
        Me.colMaterials.Width = 150
        'colTotal
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Source Sans Pro", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colTotal.DefaultCellStyle = DataGridViewCellStyle6
        Me.colTotal.HeaderText = "Total"
        Me.colTotal.MinimumWidth = 8
        Me.colTotal.Name = "colTotal"
        Me.colTotal.ReadOnly = True
        Me.colTotal.Width = 150
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Source Sans Pro", 12.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label1.Location = New System.Drawing.Point(4, 0)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1086, 54)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "User Upload Statistics"
        'TableLayoutPanel5
        Me.TableLayoutPanel5.ColumnCount = 1
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.Label2, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.DGV_Cloud, 0, 1)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel5.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 2
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 54.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(656, 883)
        Me.TableLayoutPanel5.TabIndex = 0
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Font = New System.Drawing.Font("Source Sans Pro", 12.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label2.Location = New System.Drawing.Point(4, 0)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(648, 54)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Cloud Statistics"
        'DGV_Cloud
        Me.DGV_Cloud.AllowUserToAddRows = False
        Me.DGV_Cloud.AllowUserToDeleteRows = False
        Me.DGV_Cloud.AllowUserToResizeColumns = False
        Me.DGV_Cloud.AllowUserToResizeRows = False
        Me.DGV_Cloud.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DGV_Cloud.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGV_Cloud.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Source Sans Pro", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Cloud.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.DGV_Cloud.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Cloud.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3})
        Me.DGV_Cloud.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGV_Cloud.Location = New System.Drawing.Point(4, 59)
        Me.DGV_Cloud.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.DGV_Cloud.Name = "DGV_Cloud"
        Me.DGV_Cloud.ReadOnly = True
        Me.DGV_Cloud.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.DGV_Cloud.RowHeadersVisible = False
        Me.DGV_Cloud.RowHeadersWidth = 62
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Source Sans Pro", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.DGV_Cloud.RowsDefaultCellStyle = DataGridViewCellStyle8
        Me.DGV_Cloud.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_Cloud.Size = New System.Drawing.Size(648, 819)
        Me.DGV_Cloud.TabIndex = 2
        'DataGridViewTextBoxColumn2
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn2.HeaderText = "Info"
        Me.DataGridViewTextBoxColumn2.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        'DataGridViewTextBoxColumn3
        Me.DataGridViewTextBoxColumn3.HeaderText = "Fixtures"
        Me.DataGridViewTextBoxColumn3.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 150
        'TabPage5
        Me.TabPage5.Controls.Add(Me.SplitContainer3)
        Me.TabPage5.Location = New System.Drawing.Point(4, 29)
        Me.TabPage5.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabPage5.Size = New System.Drawing.Size(1772, 965)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Administrator"
        Me.TabPage5.UseVisualStyleBackColor = True
        'SplitContainer3
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.Location = New System.Drawing.Point(4, 5)
        Me.SplitContainer3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        'SplitContainer3.Panel1
        Me.SplitContainer3.Panel1.Controls.Add(Me.TableLayoutPanel7)
        'SplitContainer3.Panel2
        Me.SplitContainer3.Panel2.Controls.Add(Me.TableLayoutPanel8)
        Me.SplitContainer3.Size = New System.Drawing.Size(1764, 955)
        Me.SplitContainer3.SplitterDistance = 398
        Me.SplitContainer3.SplitterWidth = 6
        Me.SplitContainer3.TabIndex = 0
        'TableLayoutPanel7
        Me.TableLayoutPanel7.ColumnCount = 2
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 210.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.DGV_User, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Panel4, 1, 0)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel7.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 2
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(1764, 398)
        Me.TableLayoutPanel7.TabIndex = 9
        'DGV_User
        Me.DGV_User.AllowUserToAddRows = False
        Me.DGV_User.AllowUserToDeleteRows = False
        Me.DGV_User.AllowUserToResizeColumns = False
        Me.DGV_User.AllowUserToResizeRows = False
        Me.DGV_User.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DGV_User.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGV_User.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Source Sans Pro", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_User.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.DGV_User.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_User.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colUsername, Me.colInitials, Me.colActive, Me.colAdmin})
        Me.DGV_User.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGV_User.Location = New System.Drawing.Point(4, 5)
        Me.DGV_User.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.DGV_User.Name = "DGV_User"
        Me.DGV_User.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.DGV_User.RowHeadersVisible = False
        Me.DGV_User.RowHeadersWidth = 62
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Source Sans Pro", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.DGV_User.RowsDefaultCellStyle = DataGridViewCellStyle15
        Me.DGV_User.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_User.Size = New System.Drawing.Size(1546, 350)
        Me.DGV_User.TabIndex = 1
        'colUsername
        Me.colUsername.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colUsername.HeaderText = "Username"
        Me.colUsername.MinimumWidth = 8
        Me.colUsername.Name = "colUsername"
        Me.colUsername.ReadOnly = True
        'colInitials
        Me.colInitials.HeaderText = "Initials"
        Me.colInitials.MinimumWidth = 8
        Me.colInitials.Name = "colInitials"
        Me.colInitials.ReadOnly = True
        Me.colInitials.Width = 150
        'colActive
        Me.colActive.HeaderText = "Active"
        Me.colActive.MinimumWidth = 8
        Me.colActive.Name = "colActive"
        Me.colActive.ReadOnly = True
        Me.colActive.Width = 150
        'colAdmin
        Me.colAdmin.HeaderText = "Administrator"
        Me.colAdmin.MinimumWidth = 8
        Me.colAdmin.Name = "colAdmin"
        Me.colAdmin.ReadOnly = True
        Me.colAdmin.Width = 150
        'Panel4
        Me.Panel4.Controls.Add(Me.btnShowWorkTime)
        Me.Panel4.Controls.Add(Me.btnAddUser)
        Me.Panel4.Controls.Add(Me.btnEditUser)
        Me.Panel4.Controls.Add(Me.btnUSerCert)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(1558, 5)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(202, 350)
        Me.Panel4.TabIndex = 2
        'btnShowWorkTime
        Me.btnShowWorkTime.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnShowWorkTime.Location = New System.Drawing.Point(10, 188)
        Me.btnShowWorkTime.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnShowWorkTime.Name = "btnShowWorkTime"
        Me.btnShowWorkTime.Size = New System.Drawing.Size(176, 49)
        Me.btnShowWorkTime.TabIndex = 3
        Me.btnShowWorkTime.Text = "Show Work Time"
        Me.btnShowWorkTime.UseVisualStyleBackColor = True
        'btnAddUser
        Me.btnAddUser.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnAddUser.Location = New System.Drawing.Point(9, 12)
        Me.btnAddUser.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnAddUser.Name = "btnAddUser"
        Me.btnAddUser.Size = New System.Drawing.Size(176, 49)
        Me.btnAddUser.TabIndex = 2
        Me.btnAddUser.Text = "Add User"
        Me.btnAddUser.UseVisualStyleBackColor = True
        'btnEditUser
        Me.btnEditUser.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnEditUser.Location = New System.Drawing.Point(9, 129)
        Me.btnEditUser.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnEditUser.Name = "btnEditUser"
        Me.btnEditUser.Size = New System.Drawing.Size(176, 49)
        Me.btnEditUser.TabIndex = 2
        Me.btnEditUser.Text = "Edit User..."
        Me.btnEditUser.UseVisualStyleBackColor = True
        'btnUSerCert
        Me.btnUSerCert.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnUSerCert.Location = New System.Drawing.Point(9, 71)
        Me.btnUSerCert.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnUSerCert.Name = "btnUSerCert"
        Me.btnUSerCert.Size = New System.Drawing.Size(176, 49)
        Me.btnUSerCert.TabIndex = 2
        Me.btnUSerCert.Text = "Create Certificate..."
        Me.btnUSerCert.UseVisualStyleBackColor = True
        'TableLayoutPanel8
        Me.TableLayoutPanel8.ColumnCount = 1
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.TableLayoutPanel9, 0, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.Panel3, 0, 0)
        Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel8.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 2
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 63.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(1764, 551)
        Me.TableLayoutPanel8.TabIndex = 0
        'TableLayoutPanel9
        Me.TableLayoutPanel9.ColumnCount = 2
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 207.0!))
        Me.TableLayoutPanel9.Controls.Add(Me.viewReleaseItems, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Panel5, 1, 0)
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(4, 68)
        Me.TableLayoutPanel9.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 1
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(1756, 478)
        Me.TableLayoutPanel9.TabIndex = 10
        'viewReleaseItems
        Me.viewReleaseItems.AllowUserToAddRows = False
        Me.viewReleaseItems.AllowUserToDeleteRows = False
        Me.viewReleaseItems.AllowUserToResizeRows = False
        Me.viewReleaseItems.BackgroundColor = System.Drawing.SystemColors.Control
        Me.viewReleaseItems.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.viewReleaseItems.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Source Sans Pro", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.viewReleaseItems.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle17
        Me.viewReleaseItems.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.viewReleaseItems.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn4, Me.colState, Me.DataGridViewTextBoxColumn5, Me.Column6, Me.Column7})
        Me.viewReleaseItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.viewReleaseItems.Location = New System.Drawing.Point(4, 5)
        Me.viewReleaseItems.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.viewReleaseItems.Name = "viewReleaseItems"
        Me.viewReleaseItems.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.viewReleaseItems.RowHeadersVisible = False
        Me.viewReleaseItems.RowHeadersWidth = 62
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Source Sans Pro", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.viewReleaseItems.RowsDefaultCellStyle = DataGridViewCellStyle18
        Me.viewReleaseItems.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.viewReleaseItems.Size = New System.Drawing.Size(1541, 468)
        Me.viewReleaseItems.TabIndex = 5
        'DataGridViewTextBoxColumn4
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn4.HeaderText = "Asset Name"
        Me.DataGridViewTextBoxColumn4.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        'colState
        Me.colState.HeaderText = "State"
        Me.colState.MinimumWidth = 8
        Me.colState.Name = "colState"
        Me.colState.ReadOnly = True
        Me.colState.Width = 200
        'DataGridViewTextBoxColumn5
        Me.DataGridViewTextBoxColumn5.HeaderText = "Type"
        Me.DataGridViewTextBoxColumn5.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 150
        'Column6
        Me.Column6.HeaderText = "Last Event"
        Me.Column6.MinimumWidth = 8
        Me.Column6.Name = "Column6"
        Me.Column6.Width = 150
        'Column7
        Me.Column7.HeaderText = "User"
        Me.Column7.MinimumWidth = 8
        Me.Column7.Name = "Column7"
        Me.Column7.Width = 150
        'Panel5
        Me.Panel5.Controls.Add(Me.btnRelease)
        Me.Panel5.Controls.Add(Me.btnCarallonImport)
        Me.Panel5.Controls.Add(Me.btnCleanFTP)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(1553, 5)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(199, 468)
        Me.Panel5.TabIndex = 0
        'btnRelease
        Me.btnRelease.Location = New System.Drawing.Point(9, 12)
        Me.btnRelease.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnRelease.Name = "btnRelease"
        Me.btnRelease.Size = New System.Drawing.Size(176, 49)
        Me.btnRelease.TabIndex = 4
        Me.btnRelease.Text = "Release Database"
        Me.btnRelease.UseVisualStyleBackColor = True
        'btnCarallonImport
        Me.btnCarallonImport.Location = New System.Drawing.Point(9, 71)
        Me.btnCarallonImport.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnCarallonImport.Name = "btnCarallonImport"
        Me.btnCarallonImport.Size = New System.Drawing.Size(176, 49)
        Me.btnCarallonImport.TabIndex = 4
        Me.btnCarallonImport.Text = "Carallon..."
        Me.btnCarallonImport.UseVisualStyleBackColor = True
        'btnCleanFTP
        Me.btnCleanFTP.Location = New System.Drawing.Point(9, 129)
        Me.btnCleanFTP.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnCleanFTP.Name = "btnCleanFTP"
        Me.btnCleanFTP.Size = New System.Drawing.Size(176, 49)
        Me.btnCleanFTP.TabIndex = 7
        Me.btnCleanFTP.Text = "Cleanup FTP"
        Me.btnCleanFTP.UseVisualStyleBackColor = True
        'Panel3
        Me.Panel3.Controls.Add(Me.btnCheckRelease)
        Me.Panel3.Controls.Add(Me.btnShowLocked)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(4, 5)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1756, 53)
        Me.Panel3.TabIndex = 0
        'btnCheckRelease
        Me.btnCheckRelease.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnCheckRelease.Location = New System.Drawing.Point(4, 4)
        Me.btnCheckRelease.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnCheckRelease.Name = "btnCheckRelease"
        Me.btnCheckRelease.Size = New System.Drawing.Size(176, 43)
        Me.btnCheckRelease.TabIndex = 6
        Me.btnCheckRelease.Text = "Check New Items"
        Me.btnCheckRelease.UseVisualStyleBackColor = True
        'btnShowLocked
        Me.btnShowLocked.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnShowLocked.Location = New System.Drawing.Point(189, 4)
        Me.btnShowLocked.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnShowLocked.Name = "btnShowLocked"
        Me.btnShowLocked.Size = New System.Drawing.Size(171, 43)
        Me.btnShowLocked.TabIndex = 8
        Me.btnShowLocked.Text = "Show all Locked"
        Me.btnShowLocked.UseVisualStyleBackColor = True
        'TabPage6
        Me.TabPage6.Controls.Add(Me.SplitContainer4)
        Me.TabPage6.Location = New System.Drawing.Point(4, 29)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(1774, 1185)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Time Recording"
        Me.TabPage6.UseVisualStyleBackColor = True
        'SplitContainer4
        Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer4.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer4.Name = "SplitContainer4"
        Me.SplitContainer4.Orientation = System.Windows.Forms.Orientation.Horizontal
        'SplitContainer4.Panel1
        Me.SplitContainer4.Panel1.Controls.Add(Me.dgvUser2)
        'SplitContainer4.Panel2
        Me.SplitContainer4.Panel2.Controls.Add(Me.TableLayoutPanel10)
        Me.SplitContainer4.Size = New System.Drawing.Size(1768, 1179)
        Me.SplitContainer4.SplitterDistance = 532
        Me.SplitContainer4.TabIndex = 0
        'dgvUser2
        Me.dgvUser2.AllowUserToAddRows = False
        Me.dgvUser2.AllowUserToDeleteRows = False
        Me.dgvUser2.AllowUserToResizeColumns = False
        Me.dgvUser2.AllowUserToResizeRows = False
        Me.dgvUser2.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvUser2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvUser2.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Source Sans Pro", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvUser2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle19
        Me.dgvUser2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvUser2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewCheckBoxColumn1, Me.DataGridViewCheckBoxColumn2})
        Me.dgvUser2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvUser2.Location = New System.Drawing.Point(0, 0)
        Me.dgvUser2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.dgvUser2.Name = "dgvUser2"
        Me.dgvUser2.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgvUser2.RowHeadersVisible = False
        Me.dgvUser2.RowHeadersWidth = 62
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Source Sans Pro", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.dgvUser2.RowsDefaultCellStyle = DataGridViewCellStyle16
        Me.dgvUser2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvUser2.Size = New System.Drawing.Size(1768, 532)
        Me.dgvUser2.TabIndex = 2
        'DataGridViewTextBoxColumn6
        Me.DataGridViewTextBoxColumn6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn6.HeaderText = "Username"
        Me.DataGridViewTextBoxColumn6.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        'DataGridViewTextBoxColumn7
        Me.DataGridViewTextBoxColumn7.HeaderText = "Initials"
        Me.DataGridViewTextBoxColumn7.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Width = 150
        'DataGridViewCheckBoxColumn1
        Me.DataGridViewCheckBoxColumn1.HeaderText = "Active"
        Me.DataGridViewCheckBoxColumn1.MinimumWidth = 8
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.ReadOnly = True
        Me.DataGridViewCheckBoxColumn1.Width = 150
        'DataGridViewCheckBoxColumn2
        Me.DataGridViewCheckBoxColumn2.HeaderText = "Administrator"
        Me.DataGridViewCheckBoxColumn2.MinimumWidth = 8
        Me.DataGridViewCheckBoxColumn2.Name = "DataGridViewCheckBoxColumn2"
        Me.DataGridViewCheckBoxColumn2.ReadOnly = True
        Me.DataGridViewCheckBoxColumn2.Width = 150
        'dgvTime
        Me.dgvTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvTime.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvTime.Location = New System.Drawing.Point(4, 4)
        Me.dgvTime.MainView = Me.dgvTimeView
        Me.dgvTime.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvTime.Name = "dgvTime"
        Me.dgvTime.Size = New System.Drawing.Size(1760, 575)
        Me.dgvTime.TabIndex = 0
        Me.dgvTime.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvTimeView})
        'dgvTimeView
        Me.dgvTimeView.DetailHeight = 525
        Me.dgvTimeView.FixedLineWidth = 3
        Me.dgvTimeView.GridControl = Me.dgvTime
        Me.dgvTimeView.Name = "dgvTimeView"
        'TableLayoutPanel10
        Me.TableLayoutPanel10.ColumnCount = 1
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel10.Controls.Add(Me.dgvTime, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.TableLayoutPanel11, 0, 1)
        Me.TableLayoutPanel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 2
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(1768, 643)
        Me.TableLayoutPanel10.TabIndex = 0
        'TableLayoutPanel11
        Me.TableLayoutPanel11.ColumnCount = 2
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 145.0!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel11.Controls.Add(Me.btnExportTable, 0, 0)
        Me.TableLayoutPanel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel11.Location = New System.Drawing.Point(3, 586)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        Me.TableLayoutPanel11.RowCount = 1
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel11.Size = New System.Drawing.Size(1762, 54)
        Me.TableLayoutPanel11.TabIndex = 1
        'btnExportTable
        Me.btnExportTable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnExportTable.Location = New System.Drawing.Point(3, 3)
        Me.btnExportTable.Name = "btnExportTable"
        Me.btnExportTable.Size = New System.Drawing.Size(139, 48)
        Me.btnExportTable.TabIndex = 0
        Me.btnExportTable.Text = "Export Table"
        Me.btnExportTable.UseVisualStyleBackColor = True
        'frmDatabaseManagement
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1782, 1284)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "frmDatabaseManagement"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Rentelin Asset Cloud Manger"
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AssetContext.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.DGVOpenAssets, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        CType(Me.DGV_Report, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        CType(Me.DGV_Cloud, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        CType(Me.DGV_User, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel9.ResumeLayout(False)
        CType(Me.viewReleaseItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.ResumeLayout(False)
        CType(Me.dgvUser2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvTimeView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
