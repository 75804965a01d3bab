<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScreen_SchematicView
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
        Me.components = New System.ComponentModel.Container()
        Me.pDraw = New System.Windows.Forms.PictureBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.btnAddPage = New System.Windows.Forms.ToolStripButton()
        Me.btnDelPage = New System.Windows.Forms.ToolStripButton()
        Me.btnRenamePage = New System.Windows.Forms.ToolStripButton()
        Me.btnDuplicatePage = New System.Windows.Forms.ToolStripButton()
        Me.cm1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ObjectArrangerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ObjectSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.DeleteSelectedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmAddText = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddTextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnArrow = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.btnAddText = New System.Windows.Forms.ToolStripButton()
        Me.btnCenterSelection = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnAlignVert = New System.Windows.Forms.ToolStripButton()
        Me.btnAlignHor = New System.Windows.Forms.ToolStripButton()
        Me.btnArrangeHorizontal = New System.Windows.Forms.ToolStripButton()
        Me.btnArrangeVertical = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TabPane2 = New DevExpress.XtraBars.Navigation.TabPane()
        Me.TabNavigationPage4 = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        CType(Me.pDraw, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.cm1.SuspendLayout()
        Me.cmAddText.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.TabPane2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPane2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pDraw
        '
        Me.pDraw.BackColor = System.Drawing.Color.Black
        Me.pDraw.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pDraw.Location = New System.Drawing.Point(32, 29)
        Me.pDraw.Margin = New System.Windows.Forms.Padding(2)
        Me.pDraw.Name = "pDraw"
        Me.pDraw.Size = New System.Drawing.Size(777, 456)
        Me.pDraw.TabIndex = 1
        Me.pDraw.TabStop = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.StatusStrip1.Location = New System.Drawing.Point(3, 485)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 8, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(806, 22)
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAddPage, Me.btnDelPage, Me.btnRenamePage, Me.btnDuplicatePage})
        Me.ToolStrip2.Location = New System.Drawing.Point(693, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(113, 29)
        Me.ToolStrip2.TabIndex = 0
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'btnAddPage
        '
        Me.btnAddPage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAddPage.Image = Global.Depence_2.My.Resources.Resources.AddNew
        Me.btnAddPage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAddPage.Name = "btnAddPage"
        Me.btnAddPage.Size = New System.Drawing.Size(23, 26)
        Me.btnAddPage.Text = "ToolStripButton2"
        Me.btnAddPage.ToolTipText = "Add new Page"
        '
        'btnDelPage
        '
        Me.btnDelPage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDelPage.Image = Global.Depence_2.My.Resources.Resources.Delete_16px1
        Me.btnDelPage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDelPage.Name = "btnDelPage"
        Me.btnDelPage.Size = New System.Drawing.Size(23, 26)
        Me.btnDelPage.Text = "ToolStripButton3"
        Me.btnDelPage.ToolTipText = "Delete Page"
        '
        'btnRenamePage
        '
        Me.btnRenamePage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnRenamePage.Image = Global.Depence_2.My.Resources.Resources.Rename_24
        Me.btnRenamePage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRenamePage.Name = "btnRenamePage"
        Me.btnRenamePage.Size = New System.Drawing.Size(23, 26)
        Me.btnRenamePage.Text = "ToolStripButton4"
        Me.btnRenamePage.ToolTipText = "Rename Page"
        '
        'btnDuplicatePage
        '
        Me.btnDuplicatePage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDuplicatePage.Image = Global.Depence_2.My.Resources.Resources.Duplicate_16px
        Me.btnDuplicatePage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDuplicatePage.Name = "btnDuplicatePage"
        Me.btnDuplicatePage.Size = New System.Drawing.Size(23, 26)
        Me.btnDuplicatePage.Text = "ToolStripButton4"
        Me.btnDuplicatePage.ToolTipText = "Duplicate Page"
        '
        'cm1
        '
        Me.cm1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.cm1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ObjectArrangerToolStripMenuItem, Me.ObjectSettingsToolStripMenuItem, Me.ToolStripMenuItem1, Me.DeleteSelectedToolStripMenuItem})
        Me.cm1.Name = "ContextMenuStrip1"
        Me.cm1.Size = New System.Drawing.Size(221, 76)
        '
        'ObjectArrangerToolStripMenuItem
        '
        Me.ObjectArrangerToolStripMenuItem.Name = "ObjectArrangerToolStripMenuItem"
        Me.ObjectArrangerToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.ObjectArrangerToolStripMenuItem.Text = "Object Arranger"
        '
        'ObjectSettingsToolStripMenuItem
        '
        Me.ObjectSettingsToolStripMenuItem.Name = "ObjectSettingsToolStripMenuItem"
        Me.ObjectSettingsToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.ObjectSettingsToolStripMenuItem.Text = "Object Settings"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(217, 6)
        '
        'DeleteSelectedToolStripMenuItem
        '
        Me.DeleteSelectedToolStripMenuItem.Name = "DeleteSelectedToolStripMenuItem"
        Me.DeleteSelectedToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.DeleteSelectedToolStripMenuItem.Text = "Remove selected from View"
        '
        'cmAddText
        '
        Me.cmAddText.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.cmAddText.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddTextToolStripMenuItem})
        Me.cmAddText.Name = "cmAddText"
        Me.cmAddText.Size = New System.Drawing.Size(123, 26)
        '
        'AddTextToolStripMenuItem
        '
        Me.AddTextToolStripMenuItem.Name = "AddTextToolStripMenuItem"
        Me.AddTextToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.AddTextToolStripMenuItem.Text = "New Text"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Left
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnArrow, Me.ToolStripSeparator2, Me.ToolStripButton1, Me.btnAddText, Me.btnCenterSelection, Me.ToolStripSeparator1, Me.btnAlignVert, Me.btnAlignHor, Me.btnArrangeHorizontal, Me.btnArrangeVertical, Me.ToolStripSeparator3, Me.ToolStripButton3, Me.ToolStripSeparator4, Me.ToolStripButton2})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(3, 29)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(29, 456)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnArrow
        '
        Me.btnArrow.Checked = True
        Me.btnArrow.CheckState = System.Windows.Forms.CheckState.Checked
        Me.btnArrow.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnArrow.Image = Global.Depence_2.My.Resources.Resources.Arrow_24
        Me.btnArrow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnArrow.Name = "btnArrow"
        Me.btnArrow.Size = New System.Drawing.Size(26, 28)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(26, 6)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = Global.Depence_2.My.Resources.Resources.SelectionOrder_16
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(26, 28)
        Me.ToolStripButton1.Text = "ToolStripButton1"
        Me.ToolStripButton1.ToolTipText = "Insert Index to start selection numbering"
        '
        'btnAddText
        '
        Me.btnAddText.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAddText.Image = Global.Depence_2.My.Resources.Resources.Text_Add_16
        Me.btnAddText.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAddText.Name = "btnAddText"
        Me.btnAddText.Size = New System.Drawing.Size(26, 28)
        Me.btnAddText.Text = "ToolStripButton3"
        Me.btnAddText.ToolTipText = "Add Text"
        '
        'btnCenterSelection
        '
        Me.btnCenterSelection.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnCenterSelection.Image = Global.Depence_2.My.Resources.Resources.CenterPanTilt
        Me.btnCenterSelection.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCenterSelection.Name = "btnCenterSelection"
        Me.btnCenterSelection.Size = New System.Drawing.Size(26, 28)
        Me.btnCenterSelection.ToolTipText = "Center Selection"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(26, 6)
        '
        'btnAlignVert
        '
        Me.btnAlignVert.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAlignVert.Image = Global.Depence_2.My.Resources.Resources.Align_Top
        Me.btnAlignVert.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAlignVert.Name = "btnAlignVert"
        Me.btnAlignVert.Size = New System.Drawing.Size(26, 28)
        Me.btnAlignVert.Text = "ToolStripButton3"
        Me.btnAlignVert.ToolTipText = "Alignment vertical"
        '
        'btnAlignHor
        '
        Me.btnAlignHor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAlignHor.Image = Global.Depence_2.My.Resources.Resources.Align_Left
        Me.btnAlignHor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAlignHor.Name = "btnAlignHor"
        Me.btnAlignHor.Size = New System.Drawing.Size(26, 28)
        Me.btnAlignHor.Text = "ToolStripButton5"
        Me.btnAlignHor.ToolTipText = "Alignment horizontal"
        '
        'btnArrangeHorizontal
        '
        Me.btnArrangeHorizontal.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnArrangeHorizontal.Image = Global.Depence_2.My.Resources.Resources.AusrichtenHorz_16
        Me.btnArrangeHorizontal.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnArrangeHorizontal.Name = "btnArrangeHorizontal"
        Me.btnArrangeHorizontal.Size = New System.Drawing.Size(26, 28)
        Me.btnArrangeHorizontal.Text = "ToolStripButton4"
        Me.btnArrangeHorizontal.ToolTipText = "Arrange horizontal"
        '
        'btnArrangeVertical
        '
        Me.btnArrangeVertical.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnArrangeVertical.Image = Global.Depence_2.My.Resources.Resources.AusrichtenVert_16
        Me.btnArrangeVertical.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnArrangeVertical.Name = "btnArrangeVertical"
        Me.btnArrangeVertical.Size = New System.Drawing.Size(26, 28)
        Me.btnArrangeVertical.Text = "ToolStripButton5"
        Me.btnArrangeVertical.ToolTipText = "Arrange vertical"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(26, 6)
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Image = Global.Depence_2.My.Resources.Resources.Settings
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(26, 28)
        Me.ToolStripButton3.Text = "ToolStripButton3"
        Me.ToolStripButton3.ToolTipText = "Page Settings"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(26, 6)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = Global.Depence_2.My.Resources.Resources.Arr_Diag1
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(26, 28)
        Me.ToolStripButton2.Text = "ToolStripButton2"
        Me.ToolStripButton2.ToolTipText = "Show Arranger Tool"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 113.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TabPane2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ToolStrip2, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(806, 29)
        Me.TableLayoutPanel1.TabIndex = 3
        '
        'TabPane2
        '
        Me.TabPane2.Controls.Add(Me.TabNavigationPage4)
        Me.TabPane2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabPane2.Location = New System.Drawing.Point(2, 2)
        Me.TabPane2.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPane2.Name = "TabPane2"
        Me.TabPane2.Pages.AddRange(New DevExpress.XtraBars.Navigation.NavigationPageBase() {Me.TabNavigationPage4})
        Me.TabPane2.RegularSize = New System.Drawing.Size(689, 25)
        Me.TabPane2.SelectedPage = Me.TabNavigationPage4
        Me.TabPane2.Size = New System.Drawing.Size(689, 25)
        Me.TabPane2.TabIndex = 2
        Me.TabPane2.Text = "TabPane2"
        '
        'TabNavigationPage4
        '
        Me.TabNavigationPage4.Caption = "Page 1"
        Me.TabNavigationPage4.Margin = New System.Windows.Forms.Padding(2)
        Me.TabNavigationPage4.Name = "TabNavigationPage4"
        Me.TabNavigationPage4.Size = New System.Drawing.Size(689, 0)
        '
        'frmScreen_SchematicView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(812, 507)
        Me.Controls.Add(Me.pDraw)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.DockAreas = CType((WeifenLuo.WinFormsUI.Docking.DockAreas.Float Or WeifenLuo.WinFormsUI.Docking.DockAreas.Document), WeifenLuo.WinFormsUI.Docking.DockAreas)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HideOnClose = True
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "frmScreen_SchematicView"
        Me.Padding = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.Text = "Schematic Views"
        CType(Me.pDraw, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.cm1.ResumeLayout(False)
        Me.cmAddText.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.TabPane2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPane2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pDraw As PictureBox
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents ToolStrip2 As ToolStrip
    Friend WithEvents btnAddPage As ToolStripButton
    Friend WithEvents btnDelPage As ToolStripButton
    Friend WithEvents btnRenamePage As ToolStripButton
    Friend WithEvents cm1 As ContextMenuStrip
    Friend WithEvents ObjectArrangerToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents cmAddText As ContextMenuStrip
    Friend WithEvents AddTextToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents DeleteSelectedToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TabPane2 As DevExpress.XtraBars.Navigation.TabPane
    Friend WithEvents TabNavigationPage4 As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ToolStripButton1 As ToolStripButton
    Friend WithEvents btnArrow As ToolStripButton
    Friend WithEvents btnAddText As ToolStripButton
    Friend WithEvents btnCenterSelection As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents btnAlignVert As ToolStripButton
    Friend WithEvents btnAlignHor As ToolStripButton
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents ToolStripButton2 As ToolStripButton
    Friend WithEvents ToolStripButton3 As ToolStripButton
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents btnArrangeHorizontal As ToolStripButton
    Friend WithEvents btnArrangeVertical As ToolStripButton
    Friend WithEvents ObjectSettingsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents btnDuplicatePage As ToolStripButton
End Class
