<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScreen_Transformation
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmScreen_Transformation))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbScaleZ = New DControls.MeasureTextbox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbScaleY = New DControls.MeasureTextbox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tbScaleX = New DControls.MeasureTextbox()
        Me.tbPosX = New DControls.MeasureTextbox()
        Me.tbPosY = New DControls.MeasureTextbox()
        Me.tbPosZ = New DControls.MeasureTextbox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnRX = New System.Windows.Forms.Button()
        Me.tbRotX = New DControls.MeasureTextbox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnRY = New System.Windows.Forms.Button()
        Me.tbRotY = New DControls.MeasureTextbox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btnRZ = New System.Windows.Forms.Button()
        Me.tbRotZ = New DControls.MeasureTextbox()
        Me.btnApply = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.tbScaleZ, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.tbScaleY, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.tbScaleX, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.tbPosX, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.tbPosY, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.tbPosZ, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 2, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.31915!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 27.89362!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 27.89362!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 27.89362!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(367, 94)
        Me.TableLayoutPanel1.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(27, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(108, 15)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Position"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tbScaleZ
        '
        Me.tbScaleZ.AutoUpdateValues = False
        Me.tbScaleZ.DefaultUnit_Imperial = "%"
        Me.tbScaleZ.DefaultUnit_Metric = "%"
        Me.tbScaleZ.Digits = 3
        Me.tbScaleZ.DisplayProperty = ""
        Me.tbScaleZ.DisplayType = Globals.DisplayTypes.Decimal
        Me.tbScaleZ.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbScaleZ.Location = New System.Drawing.Point(255, 70)
        Me.tbScaleZ.Name = "tbScaleZ"
        Me.tbScaleZ.Objects = Nothing
        Me.tbScaleZ.ShortcutsEnabled = False
        Me.tbScaleZ.Size = New System.Drawing.Size(109, 20)
        Me.tbScaleZ.TabIndex = 9
        Me.tbScaleZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Location = New System.Drawing.Point(255, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(109, 15)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Size"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Location = New System.Drawing.Point(141, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(108, 15)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Rotation"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tbScaleY
        '
        Me.tbScaleY.AutoUpdateValues = False
        Me.tbScaleY.DefaultUnit_Imperial = "%"
        Me.tbScaleY.DefaultUnit_Metric = "%"
        Me.tbScaleY.Digits = 3
        Me.tbScaleY.DisplayProperty = ""
        Me.tbScaleY.DisplayType = Globals.DisplayTypes.Decimal
        Me.tbScaleY.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbScaleY.Location = New System.Drawing.Point(255, 44)
        Me.tbScaleY.Name = "tbScaleY"
        Me.tbScaleY.Objects = Nothing
        Me.tbScaleY.ShortcutsEnabled = False
        Me.tbScaleY.Size = New System.Drawing.Size(109, 20)
        Me.tbScaleY.TabIndex = 9
        Me.tbScaleY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Location = New System.Drawing.Point(3, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(18, 26)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "X"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Location = New System.Drawing.Point(3, 41)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(18, 26)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Y"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Location = New System.Drawing.Point(3, 67)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(18, 27)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Z"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tbScaleX
        '
        Me.tbScaleX.AutoUpdateValues = False
        Me.tbScaleX.DefaultUnit_Imperial = "%"
        Me.tbScaleX.DefaultUnit_Metric = "%"
        Me.tbScaleX.Digits = 3
        Me.tbScaleX.DisplayProperty = ""
        Me.tbScaleX.DisplayType = Globals.DisplayTypes.Decimal
        Me.tbScaleX.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbScaleX.Location = New System.Drawing.Point(255, 18)
        Me.tbScaleX.Name = "tbScaleX"
        Me.tbScaleX.Objects = Nothing
        Me.tbScaleX.ShortcutsEnabled = False
        Me.tbScaleX.Size = New System.Drawing.Size(109, 20)
        Me.tbScaleX.TabIndex = 9
        Me.tbScaleX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tbPosX
        '
        Me.tbPosX.AutoUpdateValues = False
        Me.tbPosX.DefaultUnit_Imperial = """"
        Me.tbPosX.DefaultUnit_Metric = "cm"
        Me.tbPosX.Digits = 3
        Me.tbPosX.DisplayProperty = ""
        Me.tbPosX.DisplayType = Globals.DisplayTypes.Metric
        Me.tbPosX.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbPosX.Location = New System.Drawing.Point(27, 18)
        Me.tbPosX.Name = "tbPosX"
        Me.tbPosX.Objects = Nothing
        Me.tbPosX.ShortcutsEnabled = False
        Me.tbPosX.Size = New System.Drawing.Size(108, 20)
        Me.tbPosX.TabIndex = 9
        Me.tbPosX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tbPosY
        '
        Me.tbPosY.AutoUpdateValues = False
        Me.tbPosY.DefaultUnit_Imperial = """"
        Me.tbPosY.DefaultUnit_Metric = "cm"
        Me.tbPosY.Digits = 3
        Me.tbPosY.DisplayProperty = ""
        Me.tbPosY.DisplayType = Globals.DisplayTypes.Metric
        Me.tbPosY.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbPosY.Location = New System.Drawing.Point(27, 44)
        Me.tbPosY.Name = "tbPosY"
        Me.tbPosY.Objects = Nothing
        Me.tbPosY.ShortcutsEnabled = False
        Me.tbPosY.Size = New System.Drawing.Size(108, 20)
        Me.tbPosY.TabIndex = 9
        Me.tbPosY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tbPosZ
        '
        Me.tbPosZ.AutoUpdateValues = False
        Me.tbPosZ.DefaultUnit_Imperial = """"
        Me.tbPosZ.DefaultUnit_Metric = "cm"
        Me.tbPosZ.Digits = 3
        Me.tbPosZ.DisplayProperty = ""
        Me.tbPosZ.DisplayType = Globals.DisplayTypes.Metric
        Me.tbPosZ.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbPosZ.Location = New System.Drawing.Point(27, 70)
        Me.tbPosZ.Name = "tbPosZ"
        Me.tbPosZ.Objects = Nothing
        Me.tbPosZ.ShortcutsEnabled = False
        Me.tbPosZ.Size = New System.Drawing.Size(108, 20)
        Me.tbPosZ.TabIndex = 9
        Me.tbPosZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnRX)
        Me.Panel1.Controls.Add(Me.tbRotX)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(138, 15)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(114, 26)
        Me.Panel1.TabIndex = 19
        '
        'btnRX
        '
        Me.btnRX.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnRX.Location = New System.Drawing.Point(90, 3)
        Me.btnRX.Name = "btnRX"
        Me.btnRX.Size = New System.Drawing.Size(20, 20)
        Me.btnRX.TabIndex = 10
        Me.btnRX.UseVisualStyleBackColor = True
        '
        'tbRotX
        '
        Me.tbRotX.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbRotX.AutoUpdateValues = False
        Me.tbRotX.DefaultUnit_Imperial = "deg"
        Me.tbRotX.DefaultUnit_Metric = "deg"
        Me.tbRotX.Digits = 3
        Me.tbRotX.DisplayProperty = ""
        Me.tbRotX.DisplayType = Globals.DisplayTypes.Angle
        Me.tbRotX.Location = New System.Drawing.Point(3, 3)
        Me.tbRotX.Name = "tbRotX"
        Me.tbRotX.Objects = Nothing
        Me.tbRotX.ShortcutsEnabled = False
        Me.tbRotX.Size = New System.Drawing.Size(84, 20)
        Me.tbRotX.TabIndex = 9
        Me.tbRotX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnRY)
        Me.Panel2.Controls.Add(Me.tbRotY)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(138, 41)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(114, 26)
        Me.Panel2.TabIndex = 19
        '
        'btnRY
        '
        Me.btnRY.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnRY.Location = New System.Drawing.Point(90, 3)
        Me.btnRY.Name = "btnRY"
        Me.btnRY.Size = New System.Drawing.Size(20, 20)
        Me.btnRY.TabIndex = 10
        Me.btnRY.UseVisualStyleBackColor = True
        '
        'tbRotY
        '
        Me.tbRotY.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbRotY.AutoUpdateValues = False
        Me.tbRotY.DefaultUnit_Imperial = "deg"
        Me.tbRotY.DefaultUnit_Metric = "deg"
        Me.tbRotY.Digits = 3
        Me.tbRotY.DisplayProperty = ""
        Me.tbRotY.DisplayType = Globals.DisplayTypes.Angle
        Me.tbRotY.Location = New System.Drawing.Point(3, 3)
        Me.tbRotY.Name = "tbRotY"
        Me.tbRotY.Objects = Nothing
        Me.tbRotY.ShortcutsEnabled = False
        Me.tbRotY.Size = New System.Drawing.Size(84, 20)
        Me.tbRotY.TabIndex = 9
        Me.tbRotY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.btnRZ)
        Me.Panel3.Controls.Add(Me.tbRotZ)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(138, 67)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(114, 27)
        Me.Panel3.TabIndex = 19
        '
        'btnRZ
        '
        Me.btnRZ.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnRZ.Location = New System.Drawing.Point(90, 3)
        Me.btnRZ.Name = "btnRZ"
        Me.btnRZ.Size = New System.Drawing.Size(20, 20)
        Me.btnRZ.TabIndex = 10
        Me.btnRZ.UseVisualStyleBackColor = True
        '
        'tbRotZ
        '
        Me.tbRotZ.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbRotZ.AutoUpdateValues = False
        Me.tbRotZ.DefaultUnit_Imperial = "deg"
        Me.tbRotZ.DefaultUnit_Metric = "deg"
        Me.tbRotZ.Digits = 3
        Me.tbRotZ.DisplayProperty = ""
        Me.tbRotZ.DisplayType = Globals.DisplayTypes.Angle
        Me.tbRotZ.Location = New System.Drawing.Point(3, 3)
        Me.tbRotZ.Name = "tbRotZ"
        Me.tbRotZ.Objects = Nothing
        Me.tbRotZ.ShortcutsEnabled = False
        Me.tbRotZ.Size = New System.Drawing.Size(84, 20)
        Me.tbRotZ.TabIndex = 9
        Me.tbRotZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnApply
        '
        Me.btnApply.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnApply.Location = New System.Drawing.Point(289, 97)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(75, 23)
        Me.btnApply.TabIndex = 8
        Me.btnApply.Text = "Apply"
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'frmScreen_Transformation
        '
        Me.AcceptButton = Me.btnApply
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(367, 126)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.DockAreas = CType((WeifenLuo.WinFormsUI.Docking.DockAreas.Float Or WeifenLuo.WinFormsUI.Docking.DockAreas.Document), WeifenLuo.WinFormsUI.Docking.DockAreas)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmScreen_Transformation"
        Me.Text = "Transformation"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents tbPosX As DControls.MeasureTextbox
    Friend WithEvents tbPosY As DControls.MeasureTextbox
    Friend WithEvents tbPosZ As DControls.MeasureTextbox
    Friend WithEvents tbRotX As DControls.MeasureTextbox
    Friend WithEvents tbRotY As DControls.MeasureTextbox
    Friend WithEvents tbRotZ As DControls.MeasureTextbox
    Friend WithEvents tbScaleX As DControls.MeasureTextbox
    Friend WithEvents tbScaleY As DControls.MeasureTextbox
    Friend WithEvents tbScaleZ As DControls.MeasureTextbox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnRX As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnRY As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btnRZ As System.Windows.Forms.Button
End Class
