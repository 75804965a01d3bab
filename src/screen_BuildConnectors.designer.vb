<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class screen_BuildConnectors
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lvInput = New System.Windows.Forms.ListView()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btnInputElectrical = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnInputWater = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnInputLight = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnDelInput = New System.Windows.Forms.ToolStripButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lvOutput = New System.Windows.Forms.ListView()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripDropDownButton2 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btnOutputElectrical = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnOutputWater = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnOutputLight = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnDelOutput = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(773, 379)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lvInput)
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(380, 373)
        Me.Panel1.TabIndex = 0
        '
        'lvInput
        '
        Me.lvInput.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvInput.FullRowSelect = True
        Me.lvInput.LabelEdit = True
        Me.lvInput.Location = New System.Drawing.Point(0, 25)
        Me.lvInput.Name = "lvInput"
        Me.lvInput.Size = New System.Drawing.Size(380, 348)
        Me.lvInput.TabIndex = 2
        Me.lvInput.UseCompatibleStateImageBehavior = False
        Me.lvInput.View = System.Windows.Forms.View.List
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripDropDownButton1, Me.btnDelInput})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(380, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(99, 22)
        Me.ToolStripLabel1.Text = "Input Connectors"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnInputElectrical, Me.btnInputWater, Me.btnInputLight})
        Me.ToolStripDropDownButton1.Image = Global.Depence_2.My.Resources.Resources.Add_Icon_Bold
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(29, 22)
        Me.ToolStripDropDownButton1.Text = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.ToolTipText = "add new input connectors"
        '
        'btnInputElectrical
        '
        Me.btnInputElectrical.Name = "btnInputElectrical"
        Me.btnInputElectrical.Size = New System.Drawing.Size(175, 22)
        Me.btnInputElectrical.Text = "add electrical input"
        '
        'btnInputWater
        '
        Me.btnInputWater.Name = "btnInputWater"
        Me.btnInputWater.Size = New System.Drawing.Size(175, 22)
        Me.btnInputWater.Text = "add water input"
        '
        'btnInputLight
        '
        Me.btnInputLight.Name = "btnInputLight"
        Me.btnInputLight.Size = New System.Drawing.Size(175, 22)
        Me.btnInputLight.Text = "add light input"
        '
        'btnDelInput
        '
        Me.btnDelInput.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDelInput.Image = Global.Depence_2.My.Resources.Resources.delete
        Me.btnDelInput.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDelInput.Name = "btnDelInput"
        Me.btnDelInput.Size = New System.Drawing.Size(23, 22)
        Me.btnDelInput.Text = "ToolStripButton1"
        Me.btnDelInput.ToolTipText = "delete selected input connectors"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lvOutput)
        Me.Panel2.Controls.Add(Me.ToolStrip2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(389, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(381, 373)
        Me.Panel2.TabIndex = 1
        '
        'lvOutput
        '
        Me.lvOutput.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvOutput.FullRowSelect = True
        Me.lvOutput.LabelEdit = True
        Me.lvOutput.Location = New System.Drawing.Point(0, 25)
        Me.lvOutput.Name = "lvOutput"
        Me.lvOutput.Size = New System.Drawing.Size(381, 348)
        Me.lvOutput.TabIndex = 2
        Me.lvOutput.UseCompatibleStateImageBehavior = False
        Me.lvOutput.View = System.Windows.Forms.View.List
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2, Me.ToolStripDropDownButton2, Me.btnDelOutput})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(381, 25)
        Me.ToolStrip2.TabIndex = 1
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(109, 22)
        Me.ToolStripLabel2.Text = "Output Connectors"
        '
        'ToolStripDropDownButton2
        '
        Me.ToolStripDropDownButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnOutputElectrical, Me.btnOutputWater, Me.btnOutputLight})
        Me.ToolStripDropDownButton2.Image = Global.Depence_2.My.Resources.Resources.Add_Icon_Bold
        Me.ToolStripDropDownButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton2.Name = "ToolStripDropDownButton2"
        Me.ToolStripDropDownButton2.Size = New System.Drawing.Size(29, 22)
        Me.ToolStripDropDownButton2.Text = "ToolStripDropDownButton2"
        Me.ToolStripDropDownButton2.ToolTipText = "add new output connectors"
        '
        'btnOutputElectrical
        '
        Me.btnOutputElectrical.Name = "btnOutputElectrical"
        Me.btnOutputElectrical.Size = New System.Drawing.Size(183, 22)
        Me.btnOutputElectrical.Text = "add electrical output"
        '
        'btnOutputWater
        '
        Me.btnOutputWater.Name = "btnOutputWater"
        Me.btnOutputWater.Size = New System.Drawing.Size(183, 22)
        Me.btnOutputWater.Text = "add water output"
        '
        'btnOutputLight
        '
        Me.btnOutputLight.Name = "btnOutputLight"
        Me.btnOutputLight.Size = New System.Drawing.Size(183, 22)
        Me.btnOutputLight.Text = "add light output"
        '
        'btnDelOutput
        '
        Me.btnDelOutput.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDelOutput.Image = Global.Depence_2.My.Resources.Resources.delete
        Me.btnDelOutput.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDelOutput.Name = "btnDelOutput"
        Me.btnDelOutput.Size = New System.Drawing.Size(23, 22)
        Me.btnDelOutput.Text = "ToolStripButton2"
        Me.btnDelOutput.ToolTipText = "delete selected output connectors"
        '
        'screen_BuildConnectors
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(773, 379)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HideOnClose = True
        Me.Name = "screen_BuildConnectors"
        Me.Text = "Connectors"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents btnInputElectrical As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnInputWater As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnInputLight As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnDelInput As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripDropDownButton2 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents btnOutputElectrical As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnOutputWater As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnOutputLight As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnDelOutput As System.Windows.Forms.ToolStripButton
    Friend WithEvents lvInput As System.Windows.Forms.ListView
    Friend WithEvents lvOutput As System.Windows.Forms.ListView
End Class
