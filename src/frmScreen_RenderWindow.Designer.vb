<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScreen_RenderWindow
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

    'Dockog-Designer wird vom Formular- oder Komponenten-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmScreen_RenderWindow))
        Me.cmScreenTypes = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewsSideBySideToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ViewsTopSplitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewsBottomSplitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewsLeftSplitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewsRightSplitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ViewsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.QuadView1 = New QuadView()
        Me.cmScreenTypes.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmScreenTypes
        '
        Me.cmScreenTypes.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.ViewsSideBySideToolStripMenuItem, Me.ToolStripMenuItem1, Me.ViewsTopSplitToolStripMenuItem, Me.ViewsBottomSplitToolStripMenuItem, Me.ViewsLeftSplitToolStripMenuItem, Me.ViewsRightSplitToolStripMenuItem, Me.ToolStripMenuItem3, Me.ViewsToolStripMenuItem})
        Me.cmScreenTypes.Name = "cmScreenTypes"
        Me.cmScreenTypes.Size = New System.Drawing.Size(183, 170)
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(182, 22)
        Me.ToolStripMenuItem2.Text = "2 Views Stacked"
        '
        'ViewsSideBySideToolStripMenuItem
        '
        Me.ViewsSideBySideToolStripMenuItem.Name = "ViewsSideBySideToolStripMenuItem"
        Me.ViewsSideBySideToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.ViewsSideBySideToolStripMenuItem.Text = "2 Views Side by Side"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(179, 6)
        '
        'ViewsTopSplitToolStripMenuItem
        '
        Me.ViewsTopSplitToolStripMenuItem.Name = "ViewsTopSplitToolStripMenuItem"
        Me.ViewsTopSplitToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.ViewsTopSplitToolStripMenuItem.Text = "3 Views Top Split"
        '
        'ViewsBottomSplitToolStripMenuItem
        '
        Me.ViewsBottomSplitToolStripMenuItem.Name = "ViewsBottomSplitToolStripMenuItem"
        Me.ViewsBottomSplitToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.ViewsBottomSplitToolStripMenuItem.Text = "3 Views Bottom Split"
        '
        'ViewsLeftSplitToolStripMenuItem
        '
        Me.ViewsLeftSplitToolStripMenuItem.Name = "ViewsLeftSplitToolStripMenuItem"
        Me.ViewsLeftSplitToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.ViewsLeftSplitToolStripMenuItem.Text = "3 Views Left Split"
        '
        'ViewsRightSplitToolStripMenuItem
        '
        Me.ViewsRightSplitToolStripMenuItem.Name = "ViewsRightSplitToolStripMenuItem"
        Me.ViewsRightSplitToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.ViewsRightSplitToolStripMenuItem.Text = "3 Views Right Split"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(179, 6)
        '
        'ViewsToolStripMenuItem
        '
        Me.ViewsToolStripMenuItem.Name = "ViewsToolStripMenuItem"
        Me.ViewsToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.ViewsToolStripMenuItem.Text = "4 Views"
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'QuadView1
        '
        Me.QuadView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.QuadView1.Location = New System.Drawing.Point(0, 0)
        Me.QuadView1.Name = "QuadView1"
        Me.QuadView1.Size = New System.Drawing.Size(1300, 755)
        Me.QuadView1.TabIndex = 1
        '
        'frmScreen_RenderWindow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1300, 755)
        Me.Controls.Add(Me.QuadView1)
        Me.DockAreas = CType((WeifenLuo.WinFormsUI.Docking.DockAreas.Float Or WeifenLuo.WinFormsUI.Docking.DockAreas.Document), WeifenLuo.WinFormsUI.Docking.DockAreas)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmScreen_RenderWindow"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Project View"
        Me.cmScreenTypes.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents cmScreenTypes As ContextMenuStrip
    Friend WithEvents ToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents ViewsSideBySideToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents ViewsTopSplitToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ViewsBottomSplitToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ViewsLeftSplitToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ViewsRightSplitToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As ToolStripSeparator
    Friend WithEvents ViewsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Timer1 As Timer
    Friend WithEvents QuadView1 As QuadView
End Class
