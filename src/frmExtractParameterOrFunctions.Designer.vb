<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExtractParameterOrFunctions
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
        Dim LinedTabSelectorItem1 As DControls.LinedTabSelectorItem = New DControls.LinedTabSelectorItem()
        Dim LinedTabSelectorItem2 As DControls.LinedTabSelectorItem = New DControls.LinedTabSelectorItem()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.clbParameter = New System.Windows.Forms.CheckedListBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.clbFunction = New System.Windows.Forms.CheckedListBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.LinedTabSelector1 = New DControls.LinedTabSelector()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 41)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(419, 280)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.clbParameter)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(411, 254)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Parameter"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'clbParameter
        '
        Me.clbParameter.CheckOnClick = True
        Me.clbParameter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.clbParameter.FormattingEnabled = True
        Me.clbParameter.Location = New System.Drawing.Point(3, 3)
        Me.clbParameter.Name = "clbParameter"
        Me.clbParameter.Size = New System.Drawing.Size(405, 248)
        Me.clbParameter.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.clbFunction)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(411, 254)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Function"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'clbFunction
        '
        Me.clbFunction.CheckOnClick = True
        Me.clbFunction.Dock = System.Windows.Forms.DockStyle.Fill
        Me.clbFunction.FormattingEnabled = True
        Me.clbFunction.Location = New System.Drawing.Point(3, 3)
        Me.clbFunction.Name = "clbFunction"
        Me.clbFunction.Size = New System.Drawing.Size(405, 248)
        Me.clbFunction.TabIndex = 0
        '
        'btnOK
        '
        Me.btnOK.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnOK.Location = New System.Drawing.Point(141, 327)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(222, 327)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'LinedTabSelector1
        '
        Me.LinedTabSelector1.AnimateIndicator = True
        Me.LinedTabSelector1.ItemPadding = 20
        LinedTabSelectorItem1.Text = "Parameter"
        LinedTabSelectorItem1.Visible = True
        LinedTabSelectorItem2.Text = "Function"
        LinedTabSelectorItem2.Visible = True
        Me.LinedTabSelector1.Items.Add(LinedTabSelectorItem1)
        Me.LinedTabSelector1.Items.Add(LinedTabSelectorItem2)
        Me.LinedTabSelector1.Location = New System.Drawing.Point(12, 12)
        Me.LinedTabSelector1.Name = "LinedTabSelector1"
        Me.LinedTabSelector1.SelectedIndex = 0
        Me.LinedTabSelector1.Size = New System.Drawing.Size(280, 30)
        Me.LinedTabSelector1.TabIndex = 3
        '
        'frmExtractParameterOrFunctions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(436, 357)
        Me.Controls.Add(Me.LinedTabSelector1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.TabControl1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExtractParameterOrFunctions"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Extract Parameter or Functions"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents clbParameter As System.Windows.Forms.CheckedListBox
    Friend WithEvents clbFunction As System.Windows.Forms.CheckedListBox
    Friend WithEvents LinedTabSelector1 As DControls.LinedTabSelector
End Class
