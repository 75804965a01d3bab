Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HiraGrid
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
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TreeList = New DevExpress.XtraTreeList.TreeList()
        Me.TreeListColumn1 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.RepositoryItemImageComboBox1 = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.ButtonMatrix1 = New DControls.ButtonMatrix()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.TreeList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemImageComboBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TreeList)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.ButtonMatrix1)
        Me.SplitContainer1.Size = New System.Drawing.Size(820, 417)
        Me.SplitContainer1.SplitterDistance = 133
        Me.SplitContainer1.TabIndex = 7
        '
        'TreeList
        '
        Me.TreeList.AllowDrop = True
        Me.TreeList.Columns.AddRange(New DevExpress.XtraTreeList.Columns.TreeListColumn() {Me.TreeListColumn1})
        Me.TreeList.Cursor = System.Windows.Forms.Cursors.Default
        Me.TreeList.CustomizationFormBounds = New System.Drawing.Rectangle(1294, 609, 216, 192)
        Me.TreeList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeList.KeyFieldName = "GUID"
        Me.TreeList.Location = New System.Drawing.Point(0, 0)
        Me.TreeList.LookAndFeel.SkinName = "Visual Studio 2013 Dark"
        Me.TreeList.Name = "TreeList"
        Me.TreeList.OptionsBehavior.ImmediateEditor = False
        Me.TreeList.OptionsBehavior.PopulateServiceColumns = True
        Me.TreeList.OptionsDragAndDrop.DragNodesMode = DevExpress.XtraTreeList.DragNodesMode.Single
        Me.TreeList.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.TreeList.OptionsSelection.KeepSelectedOnClick = False
        Me.TreeList.OptionsSelection.MultiSelect = True
        Me.TreeList.OptionsView.AnimationType = DevExpress.XtraTreeList.TreeListAnimationType.AnimateAllContent
        Me.TreeList.OptionsView.ShowHorzLines = False
        Me.TreeList.OptionsView.ShowIndicator = False
        Me.TreeList.OptionsView.ShowVertLines = False
        Me.TreeList.ParentFieldName = "ParentGUID"
        Me.TreeList.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1, Me.RepositoryItemImageComboBox1})
        Me.TreeList.RootValue = Nothing
        Me.TreeList.Size = New System.Drawing.Size(133, 417)
        Me.TreeList.TabIndex = 4
        Me.TreeList.Tag = "XC"
        '
        'TreeListColumn1
        '
        Me.TreeListColumn1.Caption = "Name"
        Me.TreeListColumn1.FieldName = "Name"
        Me.TreeListColumn1.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.TreeListColumn1.MinWidth = 34
        Me.TreeListColumn1.Name = "TreeListColumn1"
        Me.TreeListColumn1.Visible = True
        Me.TreeListColumn1.VisibleIndex = 0
        Me.TreeListColumn1.Width = 113
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        '
        'RepositoryItemImageComboBox1
        '
        Me.RepositoryItemImageComboBox1.AutoHeight = False
        Me.RepositoryItemImageComboBox1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemImageComboBox1.Name = "RepositoryItemImageComboBox1"
        '
        'ButtonMatrix1
        '
        Me.ButtonMatrix1.AllowDrop = True
        Me.ButtonMatrix1.BackColor = System.Drawing.Color.Transparent
        Me.ButtonMatrix1.CellCount = 999
        Me.ButtonMatrix1.CellSize = New System.Drawing.Size(48, 48)
        Me.ButtonMatrix1.CornerColor = System.Drawing.Color.Red
        Me.ButtonMatrix1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonMatrix1.DrawColorCorner = False
        Me.ButtonMatrix1.Font = New System.Drawing.Font("Source Sans Pro", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonMatrix1.IconSize = 24
        Me.ButtonMatrix1.Location = New System.Drawing.Point(0, 0)
        Me.ButtonMatrix1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ButtonMatrix1.Name = "ButtonMatrix1"
        Me.ButtonMatrix1.SelectionMode = DControls.ButtonMatrix.SelectionModes.One
        Me.ButtonMatrix1.ShowCellID = True
        Me.ButtonMatrix1.Size = New System.Drawing.Size(683, 417)
        Me.ButtonMatrix1.TabIndex = 5
        '
        'HiraGrid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "HiraGrid"
        Me.Size = New System.Drawing.Size(820, 417)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.TreeList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemImageComboBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents TreeList As DevExpress.XtraTreeList.TreeList
    Friend WithEvents TreeListColumn1 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemImageComboBox1 As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend WithEvents ButtonMatrix1 As DControls.ButtonMatrix
End Class
