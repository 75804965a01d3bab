<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PlayListEditorTool
    Inherits System.Windows.Forms.UserControl

    'UserControl1 overrides dispose to clean up the component list.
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
        Me.DataGrid = New DevExpress.XtraGrid.GridControl
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colTimeCode = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colSequence = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colLength = New DevExpress.XtraGrid.Columns.GridColumn
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGrid
        '
        Me.DataGrid.AllowDrop = True
        Me.DataGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGrid.Location = New System.Drawing.Point(3, 3)
        Me.DataGrid.MainView = Me.GridView1
        Me.DataGrid.Name = "DataGrid"
        Me.DataGrid.Size = New System.Drawing.Size(461, 546)
        Me.DataGrid.TabIndex = 1
        Me.DataGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colTimeCode, Me.colSequence, Me.colLength})
        Me.GridView1.GridControl = Me.DataGrid
        Me.GridView1.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsFilter.AllowFilterEditor = False
        Me.GridView1.OptionsMenu.EnableColumnMenu = False
        Me.GridView1.OptionsMenu.EnableFooterMenu = False
        Me.GridView1.OptionsMenu.EnableGroupPanelMenu = False
        Me.GridView1.OptionsMenu.ShowAutoFilterRowItem = False
        Me.GridView1.OptionsMenu.ShowConditionalFormattingItem = True
        Me.GridView1.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        Me.GridView1.OptionsView.ShowGroupPanel = False
        Me.GridView1.OptionsView.ShowVerticalLines = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridView1.OptionsView.ShowViewCaption = True
        '
        'colTimeCode
        '
        Me.colTimeCode.Caption = "Time to Start"
        Me.colTimeCode.Name = "colTimeCode"
        Me.colTimeCode.OptionsColumn.AllowMove = False
        Me.colTimeCode.OptionsColumn.AllowShowHide = False
        Me.colTimeCode.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.colTimeCode.OptionsColumn.FixedWidth = True
        Me.colTimeCode.OptionsFilter.AllowAutoFilter = False
        Me.colTimeCode.OptionsFilter.AllowFilter = False
        Me.colTimeCode.Visible = True
        Me.colTimeCode.VisibleIndex = 0
        Me.colTimeCode.Width = 145
        '
        'colSequence
        '
        Me.colSequence.Caption = "Sequence"
        Me.colSequence.Name = "colSequence"
        Me.colSequence.OptionsColumn.AllowEdit = False
        Me.colSequence.OptionsColumn.AllowMove = False
        Me.colSequence.OptionsColumn.AllowShowHide = False
        Me.colSequence.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.colSequence.OptionsFilter.AllowAutoFilter = False
        Me.colSequence.OptionsFilter.AllowFilter = False
        Me.colSequence.Visible = True
        Me.colSequence.VisibleIndex = 1
        Me.colSequence.Width = 421
        '
        'colLength
        '
        Me.colLength.Caption = "Length"
        Me.colLength.Name = "colLength"
        Me.colLength.OptionsColumn.AllowEdit = False
        Me.colLength.OptionsColumn.AllowMove = False
        Me.colLength.OptionsColumn.AllowShowHide = False
        Me.colLength.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.colLength.OptionsFilter.AllowAutoFilter = False
        Me.colLength.OptionsFilter.AllowFilter = False
        Me.colLength.Visible = True
        Me.colLength.VisibleIndex = 2
        Me.colLength.Width = 205
        '
        'PlayListEditorTool
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.DataGrid)
        Me.Name = "PlayListEditorTool"
        Me.Size = New System.Drawing.Size(467, 552)
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGrid As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colTimeCode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSequence As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colLength As DevExpress.XtraGrid.Columns.GridColumn
End Class
