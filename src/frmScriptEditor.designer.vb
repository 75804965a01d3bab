<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScriptEditor
    Inherits System.Windows.Forms.Form

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
    Me.CRTB1 = New DControls.CommandRichTextBox()
    Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
    Me.btnImport = New System.Windows.Forms.ToolStripButton()
    Me.btnExport = New System.Windows.Forms.ToolStripButton()
    Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
    Me.btnStart = New System.Windows.Forms.ToolStripButton()
    Me.ToolStrip1.SuspendLayout()
    Me.SuspendLayout()
    '
    'CRTB1
    '
    Me.CRTB1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.CRTB1.Location = New System.Drawing.Point(0, 25)
    Me.CRTB1.Name = "CRTB1"
    Me.CRTB1.Size = New System.Drawing.Size(643, 407)
    Me.CRTB1.TabIndex = 0
    Me.CRTB1.Text = ""
    '
    'ToolStrip1
    '
    Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnImport, Me.btnExport, Me.ToolStripSeparator1, Me.btnStart})
    Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
    Me.ToolStrip1.Name = "ToolStrip1"
    Me.ToolStrip1.Size = New System.Drawing.Size(643, 25)
    Me.ToolStrip1.TabIndex = 1
    Me.ToolStrip1.Text = "ToolStrip1"
    '
    'btnImport
    '
    Me.btnImport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.btnImport.Image = Global.Depence_2.My.Resources.Resources.OpenAsset_16px
    Me.btnImport.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.btnImport.Name = "btnImport"
    Me.btnImport.Size = New System.Drawing.Size(23, 22)
    Me.btnImport.Text = "Import Script"
    '
    'btnExport
    '
    Me.btnExport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.btnExport.Image = Global.Depence_2.My.Resources.Resources.SaveAsset_16px
    Me.btnExport.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.btnExport.Name = "btnExport"
    Me.btnExport.Size = New System.Drawing.Size(23, 22)
    Me.btnExport.Text = "Export Script"
    '
    'ToolStripSeparator1
    '
    Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
    Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
    '
    'btnStart
    '
    Me.btnStart.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.btnStart.Image = Global.Depence_2.My.Resources.Resources.TrackStream
    Me.btnStart.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.btnStart.Name = "btnStart"
    Me.btnStart.Size = New System.Drawing.Size(23, 22)
    Me.btnStart.Text = "Start Script"
    '
    'frmScriptEditor
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(643, 432)
    Me.Controls.Add(Me.CRTB1)
    Me.Controls.Add(Me.ToolStrip1)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmScriptEditor"
    Me.ShowIcon = False
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Script Editor"
    Me.ToolStrip1.ResumeLayout(False)
    Me.ToolStrip1.PerformLayout()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents CRTB1 As DControls.CommandRichTextBox
  Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
  Friend WithEvents btnImport As System.Windows.Forms.ToolStripButton
  Friend WithEvents btnExport As System.Windows.Forms.ToolStripButton
  Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents btnStart As System.Windows.Forms.ToolStripButton
End Class
