<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVideoSources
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
        Me.GroupedListBox1 = New DControls.GroupedListBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tabEmpty = New System.Windows.Forms.TabPage()
        Me.tabNDI = New System.Windows.Forms.TabPage()
        Me.cbNDIQuality = New System.Windows.Forms.ComboBox()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.lbNDISourceName = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tabMediaPlayer = New System.Windows.Forms.TabPage()
        Me.PanelbaseSettings = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cbTestImage = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.edName = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.AddMediaPlayerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddNDISourceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnDeleteSource = New System.Windows.Forms.ToolStripButton()
        Me.cbMultiplyAlpha = New System.Windows.Forms.CheckBox()
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tabNDI.SuspendLayout()
        Me.PanelbaseSettings.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupedListBox1
        '
        Me.GroupedListBox1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.GroupedListBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupedListBox1.HeaderFont = New System.Drawing.Font("Source Sans Pro", 11.0!)
        Me.GroupedListBox1.HideScrollBarOnMouseLeave = False
        Me.GroupedListBox1.Location = New System.Drawing.Point(0, 25)
        Me.GroupedListBox1.Name = "GroupedListBox1"
        Me.GroupedListBox1.Selectable = True
        Me.GroupedListBox1.SelectedIndex = -1
        Me.GroupedListBox1.ShowImages = True
        Me.GroupedListBox1.ShowItemButtons = True
        Me.GroupedListBox1.Size = New System.Drawing.Size(344, 431)
        Me.GroupedListBox1.SubTextFont = New System.Drawing.Font("Source Sans Pro", 8.0!)
        Me.GroupedListBox1.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TabControl1)
        Me.Panel1.Controls.Add(Me.PanelbaseSettings)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(344, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(293, 456)
        Me.Panel1.TabIndex = 1
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabEmpty)
        Me.TabControl1.Controls.Add(Me.tabNDI)
        Me.TabControl1.Controls.Add(Me.tabMediaPlayer)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 122)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(293, 334)
        Me.TabControl1.TabIndex = 0
        '
        'tabEmpty
        '
        Me.tabEmpty.Location = New System.Drawing.Point(4, 22)
        Me.tabEmpty.Name = "tabEmpty"
        Me.tabEmpty.Padding = New System.Windows.Forms.Padding(3)
        Me.tabEmpty.Size = New System.Drawing.Size(285, 308)
        Me.tabEmpty.TabIndex = 2
        Me.tabEmpty.Text = "Empty"
        Me.tabEmpty.UseVisualStyleBackColor = True
        '
        'tabNDI
        '
        Me.tabNDI.Controls.Add(Me.cbMultiplyAlpha)
        Me.tabNDI.Controls.Add(Me.cbNDIQuality)
        Me.tabNDI.Controls.Add(Me.btnSearch)
        Me.tabNDI.Controls.Add(Me.lbNDISourceName)
        Me.tabNDI.Controls.Add(Me.Label2)
        Me.tabNDI.Controls.Add(Me.Label4)
        Me.tabNDI.Location = New System.Drawing.Point(4, 22)
        Me.tabNDI.Name = "tabNDI"
        Me.tabNDI.Padding = New System.Windows.Forms.Padding(3)
        Me.tabNDI.Size = New System.Drawing.Size(285, 308)
        Me.tabNDI.TabIndex = 1
        Me.tabNDI.Text = "NDI"
        Me.tabNDI.UseVisualStyleBackColor = True
        '
        'cbNDIQuality
        '
        Me.cbNDIQuality.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbNDIQuality.FormattingEnabled = True
        Me.cbNDIQuality.Items.AddRange(New Object() {"Lowest (fastest)", "Best (slowest)"})
        Me.cbNDIQuality.Location = New System.Drawing.Point(106, 48)
        Me.cbNDIQuality.Name = "cbNDIQuality"
        Me.cbNDIQuality.Size = New System.Drawing.Size(121, 21)
        Me.cbNDIQuality.TabIndex = 2
        '
        'btnSearch
        '
        Me.btnSearch.Location = New System.Drawing.Point(242, 12)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(35, 23)
        Me.btnSearch.TabIndex = 1
        Me.btnSearch.Text = "..."
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'lbNDISourceName
        '
        Me.lbNDISourceName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNDISourceName.Location = New System.Drawing.Point(101, 17)
        Me.lbNDISourceName.Name = "lbNDISourceName"
        Me.lbNDISourceName.Size = New System.Drawing.Size(126, 19)
        Me.lbNDISourceName.TabIndex = 0
        Me.lbNDISourceName.Text = "Not Connected"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 19)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Quality:"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 17)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(79, 19)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "NDI Source:"
        '
        'tabMediaPlayer
        '
        Me.tabMediaPlayer.Location = New System.Drawing.Point(4, 22)
        Me.tabMediaPlayer.Name = "tabMediaPlayer"
        Me.tabMediaPlayer.Padding = New System.Windows.Forms.Padding(3)
        Me.tabMediaPlayer.Size = New System.Drawing.Size(285, 308)
        Me.tabMediaPlayer.TabIndex = 0
        Me.tabMediaPlayer.Text = "Media Player"
        Me.tabMediaPlayer.UseVisualStyleBackColor = True
        '
        'PanelbaseSettings
        '
        Me.PanelbaseSettings.Controls.Add(Me.Label3)
        Me.PanelbaseSettings.Controls.Add(Me.cbTestImage)
        Me.PanelbaseSettings.Controls.Add(Me.Label1)
        Me.PanelbaseSettings.Controls.Add(Me.edName)
        Me.PanelbaseSettings.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelbaseSettings.Location = New System.Drawing.Point(0, 0)
        Me.PanelbaseSettings.Name = "PanelbaseSettings"
        Me.PanelbaseSettings.Size = New System.Drawing.Size(293, 122)
        Me.PanelbaseSettings.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label3.Location = New System.Drawing.Point(19, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(262, 23)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Media Player Source"
        '
        'cbTestImage
        '
        Me.cbTestImage.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbTestImage.Location = New System.Drawing.Point(23, 82)
        Me.cbTestImage.Name = "cbTestImage"
        Me.cbTestImage.Size = New System.Drawing.Size(87, 17)
        Me.cbTestImage.TabIndex = 2
        Me.cbTestImage.Text = "Test Image"
        Me.cbTestImage.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(19, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Name:"
        '
        'edName
        '
        Me.edName.Location = New System.Drawing.Point(96, 45)
        Me.edName.Name = "edName"
        Me.edName.Size = New System.Drawing.Size(185, 22)
        Me.edName.TabIndex = 1
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.GroupedListBox1)
        Me.Panel2.Controls.Add(Me.ToolStrip1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(344, 456)
        Me.Panel2.TabIndex = 2
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripDropDownButton1, Me.btnDeleteSource})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(344, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddMediaPlayerToolStripMenuItem, Me.AddNDISourceToolStripMenuItem})
        Me.ToolStripDropDownButton1.Image = Global.Depence_2.My.Resources.Resources.Depence_2_Icons_2_Add
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(29, 22)
        Me.ToolStripDropDownButton1.Text = "ToolStripDropDownButton1"
        '
        'AddMediaPlayerToolStripMenuItem
        '
        Me.AddMediaPlayerToolStripMenuItem.Name = "AddMediaPlayerToolStripMenuItem"
        Me.AddMediaPlayerToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.AddMediaPlayerToolStripMenuItem.Text = "Add Media Player"
        '
        'AddNDISourceToolStripMenuItem
        '
        Me.AddNDISourceToolStripMenuItem.Name = "AddNDISourceToolStripMenuItem"
        Me.AddNDISourceToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.AddNDISourceToolStripMenuItem.Text = "Add NDI Source"
        '
        'btnDeleteSource
        '
        Me.btnDeleteSource.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDeleteSource.Image = Global.Depence_2.My.Resources.Resources.Delete_16px
        Me.btnDeleteSource.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDeleteSource.Name = "btnDeleteSource"
        Me.btnDeleteSource.Size = New System.Drawing.Size(23, 22)
        Me.btnDeleteSource.Text = "ToolStripButton2"
        '
        'cbMultiplyAlpha
        '
        Me.cbMultiplyAlpha.AutoSize = True
        Me.cbMultiplyAlpha.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbMultiplyAlpha.Location = New System.Drawing.Point(18, 91)
        Me.cbMultiplyAlpha.Name = "cbMultiplyAlpha"
        Me.cbMultiplyAlpha.Size = New System.Drawing.Size(101, 17)
        Me.cbMultiplyAlpha.TabIndex = 3
        Me.cbMultiplyAlpha.Text = "Multiply Alpha"
        Me.cbMultiplyAlpha.UseVisualStyleBackColor = True
        '
        'frmVideoSources
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(637, 456)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmVideoSources"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Video Sources"
        Me.Panel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.tabNDI.ResumeLayout(False)
        Me.tabNDI.PerformLayout()
        Me.PanelbaseSettings.ResumeLayout(False)
        Me.PanelbaseSettings.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupedListBox1 As DControls.GroupedListBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents ToolStripDropDownButton1 As ToolStripDropDownButton
    Friend WithEvents AddMediaPlayerToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AddNDISourceToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents btnDeleteSource As ToolStripButton
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents tabMediaPlayer As TabPage
    Friend WithEvents tabNDI As TabPage
    Friend WithEvents tabEmpty As TabPage
    Friend WithEvents edName As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents cbTestImage As CheckBox
    Friend WithEvents Label4 As Label
    Friend WithEvents PanelbaseSettings As Panel
    Friend WithEvents Label3 As Label
    Friend WithEvents btnSearch As Button
    Friend WithEvents lbNDISourceName As Label
    Friend WithEvents cbNDIQuality As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents cbMultiplyAlpha As CheckBox
End Class
