' Designer part of frmProjectBrowser (the program's own dialog, missing from the sources: a working replacement).
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProjectBrowser
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Form overrides dispose to clean up the component list.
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
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.btnNewProject = New System.Windows.Forms.Button()
        Me.btnOpenProject = New System.Windows.Forms.Button()
        Me.lblRecentProjects = New System.Windows.Forms.Label()
        Me.lstRecentProjects = New System.Windows.Forms.ListBox()
        Me.SuspendLayout()
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.Location = New System.Drawing.Point(20, 20)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(270, 13)
        Me.lblInfo.TabIndex = 0
        Me.lblInfo.Text = "Create a new project or open an existing one."
        '
        'btnNewProject
        '
        Me.btnNewProject.Location = New System.Drawing.Point(23, 50)
        Me.btnNewProject.Name = "btnNewProject"
        Me.btnNewProject.Size = New System.Drawing.Size(150, 23)
        Me.btnNewProject.TabIndex = 1
        Me.btnNewProject.Text = "New Project..."
        Me.btnNewProject.UseVisualStyleBackColor = True
        '
        'btnOpenProject
        '
        Me.btnOpenProject.Location = New System.Drawing.Point(23, 80)
        Me.btnOpenProject.Name = "btnOpenProject"
        Me.btnOpenProject.Size = New System.Drawing.Size(150, 23)
        Me.btnOpenProject.TabIndex = 2
        Me.btnOpenProject.Text = "Open Project..."
        Me.btnOpenProject.UseVisualStyleBackColor = True
        '
        'lblRecentProjects
        '
        Me.lblRecentProjects.AutoSize = True
        Me.lblRecentProjects.Location = New System.Drawing.Point(20, 120)
        Me.lblRecentProjects.Name = "lblRecentProjects"
        Me.lblRecentProjects.Size = New System.Drawing.Size(90, 13)
        Me.lblRecentProjects.TabIndex = 3
        Me.lblRecentProjects.Text = "Recent projects:"
        '
        'lstRecentProjects
        '
        Me.lstRecentProjects.DisplayMember = "FullName"
        Me.lstRecentProjects.Location = New System.Drawing.Point(23, 140)
        Me.lstRecentProjects.Name = "lstRecentProjects"
        Me.lstRecentProjects.Size = New System.Drawing.Size(450, 134)
        Me.lstRecentProjects.TabIndex = 4
        '
        'frmProjectBrowser
        '
        Me.ClientSize = New System.Drawing.Size(500, 300)
        Me.Controls.Add(Me.lstRecentProjects)
        Me.Controls.Add(Me.lblRecentProjects)
        Me.Controls.Add(Me.btnOpenProject)
        Me.Controls.Add(Me.btnNewProject)
        Me.Controls.Add(Me.lblInfo)
        Me.Name = "frmProjectBrowser"
        Me.Text = "Project Browser"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblInfo As Label
    Friend WithEvents btnNewProject As Button
    Friend WithEvents btnOpenProject As Button
    Friend WithEvents lblRecentProjects As Label
    Friend WithEvents lstRecentProjects As ListBox
End Class
