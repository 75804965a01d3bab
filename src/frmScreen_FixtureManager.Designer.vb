<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScreen_FixtureManager
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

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
        Me.DataGrid = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoadLayoutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveLayoutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExportTableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutoIncrementFixtureIDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutoIncrementDMXAddressToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItteratePositionOnStageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowAllFixturesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowSelectedFixturesOnlyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.CustomSelectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.AutoIncrementLaserSourceIDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGrid
        '
        Me.DataGrid.AllowDrop = True
        Me.DataGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGrid.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.DataGrid.Location = New System.Drawing.Point(0, 0)
        Me.DataGrid.MainView = Me.GridView1
        Me.DataGrid.Margin = New System.Windows.Forms.Padding(2)
        Me.DataGrid.Name = "DataGrid"
        Me.DataGrid.Size = New System.Drawing.Size(1136, 603)
        Me.DataGrid.TabIndex = 3
        Me.DataGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.DetailHeight = 227
        Me.GridView1.FixedLineWidth = 1
        Me.GridView1.GridControl = Me.DataGrid
        Me.GridView1.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsFilter.AllowFilterEditor = False
        Me.GridView1.OptionsMenu.EnableFooterMenu = False
        Me.GridView1.OptionsMenu.ShowAutoFilterRowItem = False
        Me.GridView1.OptionsMenu.ShowConditionalFormattingItem = True
        Me.GridView1.OptionsSelection.MultiSelect = True
        Me.GridView1.OptionsView.ShowFooter = True
        Me.GridView1.OptionsView.ShowVerticalLines = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridView1.OptionsView.ShowViewCaption = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.SelectionToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(4, 1, 0, 1)
        Me.MenuStrip1.Size = New System.Drawing.Size(1136, 24)
        Me.MenuStrip1.TabIndex = 6
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LoadLayoutToolStripMenuItem, Me.SaveLayoutToolStripMenuItem, Me.ToolStripMenuItem1, Me.ExportTableToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 22)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'LoadLayoutToolStripMenuItem
        '
        Me.LoadLayoutToolStripMenuItem.Name = "LoadLayoutToolStripMenuItem"
        Me.LoadLayoutToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.LoadLayoutToolStripMenuItem.Text = "Load Layout"
        '
        'SaveLayoutToolStripMenuItem
        '
        Me.SaveLayoutToolStripMenuItem.Name = "SaveLayoutToolStripMenuItem"
        Me.SaveLayoutToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.SaveLayoutToolStripMenuItem.Text = "Save Layout"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(136, 6)
        '
        'ExportTableToolStripMenuItem
        '
        Me.ExportTableToolStripMenuItem.Name = "ExportTableToolStripMenuItem"
        Me.ExportTableToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.ExportTableToolStripMenuItem.Text = "Export Table"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AutoIncrementFixtureIDToolStripMenuItem, Me.AutoIncrementLaserSourceIDToolStripMenuItem, Me.AutoIncrementDMXAddressToolStripMenuItem, Me.ItteratePositionOnStageToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(46, 22)
        Me.ToolsToolStripMenuItem.Text = "Tools"
        '
        'AutoIncrementFixtureIDToolStripMenuItem
        '
        Me.AutoIncrementFixtureIDToolStripMenuItem.Name = "AutoIncrementFixtureIDToolStripMenuItem"
        Me.AutoIncrementFixtureIDToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.AutoIncrementFixtureIDToolStripMenuItem.Text = "Auto increment Fixture ID"
        '
        'AutoIncrementDMXAddressToolStripMenuItem
        '
        Me.AutoIncrementDMXAddressToolStripMenuItem.Name = "AutoIncrementDMXAddressToolStripMenuItem"
        Me.AutoIncrementDMXAddressToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.AutoIncrementDMXAddressToolStripMenuItem.Text = "Auto increment DMX Address"
        '
        'ItteratePositionOnStageToolStripMenuItem
        '
        Me.ItteratePositionOnStageToolStripMenuItem.Name = "ItteratePositionOnStageToolStripMenuItem"
        Me.ItteratePositionOnStageToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.ItteratePositionOnStageToolStripMenuItem.Text = "Itterate Position on Stage"
        '
        'SelectionToolStripMenuItem
        '
        Me.SelectionToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowAllFixturesToolStripMenuItem, Me.ShowSelectedFixturesOnlyToolStripMenuItem, Me.ToolStripMenuItem3, Me.CustomSelectionToolStripMenuItem})
        Me.SelectionToolStripMenuItem.Name = "SelectionToolStripMenuItem"
        Me.SelectionToolStripMenuItem.Size = New System.Drawing.Size(67, 22)
        Me.SelectionToolStripMenuItem.Text = "Selection"
        '
        'ShowAllFixturesToolStripMenuItem
        '
        Me.ShowAllFixturesToolStripMenuItem.Name = "ShowAllFixturesToolStripMenuItem"
        Me.ShowAllFixturesToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.ShowAllFixturesToolStripMenuItem.Text = "Show all Fixtures"
        '
        'ShowSelectedFixturesOnlyToolStripMenuItem
        '
        Me.ShowSelectedFixturesOnlyToolStripMenuItem.Name = "ShowSelectedFixturesOnlyToolStripMenuItem"
        Me.ShowSelectedFixturesOnlyToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.ShowSelectedFixturesOnlyToolStripMenuItem.Text = "Show selected Fixtures only"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(216, 6)
        '
        'CustomSelectionToolStripMenuItem
        '
        Me.CustomSelectionToolStripMenuItem.Name = "CustomSelectionToolStripMenuItem"
        Me.CustomSelectionToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.CustomSelectionToolStripMenuItem.Text = "Custom Selection"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.DataGrid)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 24)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1136, 603)
        Me.Panel1.TabIndex = 7
        '
        'Panel2
        '
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 627)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1136, 26)
        Me.Panel2.TabIndex = 8
        '
        'AutoIncrementLaserSourceIDToolStripMenuItem
        '
        Me.AutoIncrementLaserSourceIDToolStripMenuItem.Name = "AutoIncrementLaserSourceIDToolStripMenuItem"
        Me.AutoIncrementLaserSourceIDToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.AutoIncrementLaserSourceIDToolStripMenuItem.Text = "Auto increment Laser Source ID"
        '
        'frmScreen_FixtureManager
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1136, 653)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.MenuStrip1)
        Me.DockAreas = CType((WeifenLuo.WinFormsUI.Docking.DockAreas.Float Or WeifenLuo.WinFormsUI.Docking.DockAreas.Document), WeifenLuo.WinFormsUI.Docking.DockAreas)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HideOnClose = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MinimizeBox = False
        Me.Name = "frmScreen_FixtureManager"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fixture Manager"
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents DataGrid As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoadLayoutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveLayoutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExportTableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AutoIncrementFixtureIDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AutoIncrementDMXAddressToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ItteratePositionOnStageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowAllFixturesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowSelectedFixturesOnlyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CustomSelectionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AutoIncrementLaserSourceIDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
