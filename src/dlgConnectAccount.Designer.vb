<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgConnectAccount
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
        Me.TabPane1 = New DevExpress.XtraBars.Navigation.TabPane()
        Me.TabNavigationPage2 = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtPass2_Reg = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtUser_Reg = New System.Windows.Forms.TextBox()
        Me.txtMail_Reg = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtPass1_Reg = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cBoxNewsletterReg = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cBoxPPReg = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button_Register = New System.Windows.Forms.Button()
        Me.Cancel_Button_Register = New System.Windows.Forms.Button()
        CType(Me.TabPane1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPane1.SuspendLayout()
        Me.TabNavigationPage2.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabPane1
        '
        Me.TabPane1.Controls.Add(Me.TabNavigationPage2)
        Me.TabPane1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabPane1.Location = New System.Drawing.Point(0, 0)
        Me.TabPane1.Name = "TabPane1"
        Me.TabPane1.Pages.AddRange(New DevExpress.XtraBars.Navigation.NavigationPageBase() {Me.TabNavigationPage2})
        Me.TabPane1.RegularSize = New System.Drawing.Size(465, 262)
        Me.TabPane1.SelectedPage = Me.TabNavigationPage2
        Me.TabPane1.Size = New System.Drawing.Size(465, 262)
        Me.TabPane1.TabIndex = 1
        Me.TabPane1.Text = "TabPane1"
        '
        'TabNavigationPage2
        '
        Me.TabNavigationPage2.Caption = "Register"
        Me.TabNavigationPage2.Controls.Add(Me.TableLayoutPanel4)
        Me.TabNavigationPage2.Controls.Add(Me.TableLayoutPanel2)
        Me.TabNavigationPage2.Name = "TabNavigationPage2"
        Me.TabNavigationPage2.Size = New System.Drawing.Size(465, 233)
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.txtPass2_Reg, 1, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.Label4, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label2, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.txtUser_Reg, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.txtMail_Reg, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label3, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.txtPass1_Reg, 1, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Label5, 0, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.cBoxNewsletterReg, 1, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.Label6, 0, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.cBoxPPReg, 1, 5)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 6
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(459, 168)
        Me.TableLayoutPanel4.TabIndex = 3
        '
        'txtPass2_Reg
        '
        Me.txtPass2_Reg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPass2_Reg.Location = New System.Drawing.Point(232, 81)
        Me.txtPass2_Reg.Name = "txtPass2_Reg"
        Me.txtPass2_Reg.Size = New System.Drawing.Size(224, 20)
        Me.txtPass2_Reg.TabIndex = 7
        Me.txtPass2_Reg.UseSystemPasswordChar = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Location = New System.Drawing.Point(3, 81)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(223, 20)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Retype password"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(3, 3)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(223, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Username"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Location = New System.Drawing.Point(3, 29)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(223, 20)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Email"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtUser_Reg
        '
        Me.txtUser_Reg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUser_Reg.Location = New System.Drawing.Point(232, 3)
        Me.txtUser_Reg.Name = "txtUser_Reg"
        Me.txtUser_Reg.Size = New System.Drawing.Size(224, 20)
        Me.txtUser_Reg.TabIndex = 2
        '
        'txtMail_Reg
        '
        Me.txtMail_Reg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMail_Reg.Location = New System.Drawing.Point(232, 29)
        Me.txtMail_Reg.Name = "txtMail_Reg"
        Me.txtMail_Reg.Size = New System.Drawing.Size(224, 20)
        Me.txtMail_Reg.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Location = New System.Drawing.Point(3, 55)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(223, 20)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Password"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPass1_Reg
        '
        Me.txtPass1_Reg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPass1_Reg.Location = New System.Drawing.Point(232, 55)
        Me.txtPass1_Reg.Name = "txtPass1_Reg"
        Me.txtPass1_Reg.Size = New System.Drawing.Size(224, 20)
        Me.txtPass1_Reg.TabIndex = 6
        Me.txtPass1_Reg.UseSystemPasswordChar = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Location = New System.Drawing.Point(3, 107)
        Me.Label5.Margin = New System.Windows.Forms.Padding(3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(223, 26)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Yes, I want to receive information about Rentelin products. (optional)"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cBoxNewsletterReg
        '
        Me.cBoxNewsletterReg.AutoSize = True
        Me.cBoxNewsletterReg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cBoxNewsletterReg.Location = New System.Drawing.Point(232, 107)
        Me.cBoxNewsletterReg.Name = "cBoxNewsletterReg"
        Me.cBoxNewsletterReg.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cBoxNewsletterReg.Size = New System.Drawing.Size(224, 26)
        Me.cBoxNewsletterReg.TabIndex = 9
        Me.cBoxNewsletterReg.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Location = New System.Drawing.Point(3, 139)
        Me.Label6.Margin = New System.Windows.Forms.Padding(3)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(223, 26)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Yes, I accept the Privacy Policy."
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cBoxPPReg
        '
        Me.cBoxPPReg.AutoSize = True
        Me.cBoxPPReg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cBoxPPReg.Location = New System.Drawing.Point(232, 139)
        Me.cBoxPPReg.Name = "cBoxPPReg"
        Me.cBoxPPReg.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cBoxPPReg.Size = New System.Drawing.Size(224, 26)
        Me.cBoxPPReg.TabIndex = 11
        Me.cBoxPPReg.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.OK_Button_Register, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Cancel_Button_Register, 1, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(307, 188)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel2.TabIndex = 1
        '
        'OK_Button_Register
        '
        Me.OK_Button_Register.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button_Register.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button_Register.Name = "OK_Button_Register"
        Me.OK_Button_Register.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button_Register.TabIndex = 0
        Me.OK_Button_Register.Text = "OK"
        '
        'Cancel_Button_Register
        '
        Me.Cancel_Button_Register.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button_Register.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button_Register.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button_Register.Name = "Cancel_Button_Register"
        Me.Cancel_Button_Register.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button_Register.TabIndex = 1
        Me.Cancel_Button_Register.Text = "Cancel"
        '
        'dlgConnectAccount
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(465, 262)
        Me.Controls.Add(Me.TabPane1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgConnectAccount"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Register your Rentelin account."
        CType(Me.TabPane1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPane1.ResumeLayout(False)
        Me.TabNavigationPage2.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabPane1 As DevExpress.XtraBars.Navigation.TabPane
    Friend WithEvents TabNavigationPage2 As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents OK_Button_Register As Button
    Friend WithEvents Cancel_Button_Register As Button
    Friend WithEvents TableLayoutPanel4 As TableLayoutPanel
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents txtUser_Reg As TextBox
    Friend WithEvents txtMail_Reg As TextBox
    Friend WithEvents txtPass2_Reg As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents txtPass1_Reg As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents cBoxNewsletterReg As CheckBox
    Friend WithEvents Label6 As Label
    Friend WithEvents cBoxPPReg As CheckBox
End Class
