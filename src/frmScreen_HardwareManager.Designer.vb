<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScreen_HardwareManager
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.VerticalTabSelector1 = New DControls.VerticalTabSelector()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.chkMuteDepenceControl = New DevExpress.XtraEditors.CheckButton()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnPolling = New DevExpress.XtraEditors.SimpleButton()
        Me.btnProperty = New DevExpress.XtraEditors.SimpleButton()
        Me.bAddDevice = New DevExpress.XtraEditors.SimpleButton()
        Me.bDeleteDevice = New DevExpress.XtraEditors.SimpleButton()
        Me.bRenameDevice = New DevExpress.XtraEditors.SimpleButton()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblShowPlayerName = New System.Windows.Forms.Label()
        Me.lblIPAddress = New System.Windows.Forms.Label()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(154, 58)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(911, 559)
        Me.Panel1.TabIndex = 4
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.VerticalTabSelector1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(0, 58)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(154, 559)
        Me.Panel2.TabIndex = 6
        '
        'VerticalTabSelector1
        '
        Me.VerticalTabSelector1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VerticalTabSelector1.ItemHeight = 60
        Me.VerticalTabSelector1.Location = New System.Drawing.Point(0, 0)
        Me.VerticalTabSelector1.Name = "VerticalTabSelector1"
        Me.VerticalTabSelector1.PaddingLeft = 0
        Me.VerticalTabSelector1.PaddingTop = 0
        Me.VerticalTabSelector1.SelectedIndex = -1
        Me.VerticalTabSelector1.Size = New System.Drawing.Size(154, 559)
        Me.VerticalTabSelector1.TabIndex = 7
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1065, 58)
        Me.Panel3.TabIndex = 10
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 272.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 177.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 133.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.chkMuteDepenceControl, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblInfo, 3, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1065, 58)
        Me.TableLayoutPanel1.TabIndex = 28
        '
        'chkMuteDepenceControl
        '
        Me.chkMuteDepenceControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkMuteDepenceControl.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[True]
        Me.chkMuteDepenceControl.ImageOptions.Image = Global.Depence_2.My.Resources.Depence_2_Icons_UngroupObjects
        Me.chkMuteDepenceControl.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.TopCenter
        Me.chkMuteDepenceControl.Location = New System.Drawing.Point(452, 3)
        Me.chkMuteDepenceControl.Name = "chkMuteDepenceControl"
        Me.chkMuteDepenceControl.PaintStyle = DevExpress.XtraEditors.Controls.PaintStyles.Light
        Me.chkMuteDepenceControl.Size = New System.Drawing.Size(127, 52)
        Me.chkMuteDepenceControl.TabIndex = 23
        Me.chkMuteDepenceControl.Text = "Mute Depence Control"
        Me.chkMuteDepenceControl.Visible = False
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 4
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.btnPolling, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.btnProperty, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.bAddDevice, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.bDeleteDevice, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.bRenameDevice, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(275, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(171, 52)
        Me.TableLayoutPanel2.TabIndex = 24
        '
        'btnPolling
        '
        Me.btnPolling.Appearance.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.btnPolling.Appearance.Options.UseFont = True
        Me.TableLayoutPanel2.SetColumnSpan(Me.btnPolling, 4)
        Me.btnPolling.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnPolling.Location = New System.Drawing.Point(3, 29)
        Me.btnPolling.Name = "btnPolling"
        Me.btnPolling.PaintStyle = DevExpress.XtraEditors.Controls.PaintStyles.Light
        Me.btnPolling.Size = New System.Drawing.Size(165, 20)
        Me.btnPolling.TabIndex = 24
        Me.btnPolling.Text = "Connect to.."
        '
        'btnProperty
        '
        Me.btnProperty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnProperty.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[True]
        Me.btnProperty.ImageOptions.Image = Global.Depence_2.My.Resources.Settings
        Me.btnProperty.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopLeft
        Me.btnProperty.Location = New System.Drawing.Point(129, 3)
        Me.btnProperty.Name = "btnProperty"
        Me.btnProperty.PaintStyle = DevExpress.XtraEditors.Controls.PaintStyles.Light
        Me.btnProperty.Size = New System.Drawing.Size(39, 20)
        Me.btnProperty.TabIndex = 27
        '
        'bAddDevice
        '
        Me.bAddDevice.Dock = System.Windows.Forms.DockStyle.Fill
        Me.bAddDevice.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[True]
        Me.bAddDevice.ImageOptions.Image = Global.Depence_2.My.Resources.AddNew
        Me.bAddDevice.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopLeft
        Me.bAddDevice.Location = New System.Drawing.Point(3, 3)
        Me.bAddDevice.Name = "bAddDevice"
        Me.bAddDevice.PaintStyle = DevExpress.XtraEditors.Controls.PaintStyles.Light
        Me.bAddDevice.Size = New System.Drawing.Size(36, 20)
        Me.bAddDevice.TabIndex = 26
        Me.bAddDevice.Tag = "XC"
        '
        'bDeleteDevice
        '
        Me.bDeleteDevice.AppearanceDisabled.BackColor = System.Drawing.Color.Yellow
        Me.bDeleteDevice.AppearanceDisabled.Options.UseBackColor = True
        Me.bDeleteDevice.Dock = System.Windows.Forms.DockStyle.Fill
        Me.bDeleteDevice.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[True]
        Me.bDeleteDevice.ImageOptions.Image = Global.Depence_2.My.Resources.Delete_16px
        Me.bDeleteDevice.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopLeft
        Me.bDeleteDevice.Location = New System.Drawing.Point(87, 3)
        Me.bDeleteDevice.Name = "bDeleteDevice"
        Me.bDeleteDevice.PaintStyle = DevExpress.XtraEditors.Controls.PaintStyles.Light
        Me.bDeleteDevice.Size = New System.Drawing.Size(36, 20)
        Me.bDeleteDevice.TabIndex = 26
        Me.bDeleteDevice.Tag = "XC"
        '
        'bRenameDevice
        '
        Me.bRenameDevice.AppearanceDisabled.BackColor = System.Drawing.Color.Yellow
        Me.bRenameDevice.AppearanceDisabled.Options.UseBackColor = True
        Me.bRenameDevice.Dock = System.Windows.Forms.DockStyle.Fill
        Me.bRenameDevice.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[True]
        Me.bRenameDevice.ImageOptions.Image = Global.Depence_2.My.Resources.Rename_24
        Me.bRenameDevice.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopLeft
        Me.bRenameDevice.Location = New System.Drawing.Point(45, 3)
        Me.bRenameDevice.Name = "bRenameDevice"
        Me.bRenameDevice.PaintStyle = DevExpress.XtraEditors.Controls.PaintStyles.Light
        Me.bRenameDevice.Size = New System.Drawing.Size(36, 20)
        Me.bRenameDevice.TabIndex = 26
        Me.bRenameDevice.Tag = "XC"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.lblShowPlayerName, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblIPAddress, 0, 1)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(266, 52)
        Me.TableLayoutPanel3.TabIndex = 25
        '
        'lblShowPlayerName
        '
        Me.lblShowPlayerName.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.lblShowPlayerName.Location = New System.Drawing.Point(3, 0)
        Me.lblShowPlayerName.Name = "lblShowPlayerName"
        Me.lblShowPlayerName.Size = New System.Drawing.Size(260, 26)
        Me.lblShowPlayerName.TabIndex = 21
        Me.lblShowPlayerName.Text = "No Showplayer"
        Me.lblShowPlayerName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblIPAddress
        '
        Me.lblIPAddress.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblIPAddress.Font = New System.Drawing.Font("Segoe UI Semibold", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.lblIPAddress.Location = New System.Drawing.Point(3, 26)
        Me.lblIPAddress.Name = "lblIPAddress"
        Me.lblIPAddress.Size = New System.Drawing.Size(260, 26)
        Me.lblIPAddress.TabIndex = 22
        Me.lblIPAddress.Text = "No Showplayer"
        Me.lblIPAddress.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblInfo
        '
        Me.lblInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblInfo.Location = New System.Drawing.Point(585, 0)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(477, 58)
        Me.lblInfo.TabIndex = 26
        Me.lblInfo.Text = "Info"
        Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmScreen_HardwareManager
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1065, 617)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel3)
        Me.DockAreas = CType((WeifenLuo.WinFormsUI.Docking.DockAreas.Float _
            Or WeifenLuo.WinFormsUI.Docking.DockAreas.Document), WeifenLuo.WinFormsUI.Docking.DockAreas)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HideOnClose = True
        Me.Name = "frmScreen_HardwareManager"
        Me.Text = "Hardware Manager"
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents VerticalTabSelector1 As DControls.VerticalTabSelector
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents lblShowPlayerName As System.Windows.Forms.Label
    Friend WithEvents lblIPAddress As System.Windows.Forms.Label
    Friend WithEvents chkMuteDepenceControl As DevExpress.XtraEditors.CheckButton
    Friend WithEvents btnPolling As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents bDeleteDevice As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents bRenameDevice As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents bAddDevice As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnProperty As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblInfo As System.Windows.Forms.Label
End Class
