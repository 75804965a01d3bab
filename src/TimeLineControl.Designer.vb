<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TimeLineControl
    Inherits System.Windows.Forms.UserControl

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Me.components = New System.ComponentModel.Container()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.pTrack = New Depence_2.ctlDrawingPanel()
        Me.VuMeterControl1 = New Depence_2.VUMeterControl()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.pBlock = New Depence_2.ctlDrawingPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.pRuler = New Depence_2.ctlDrawingPanel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.HScrollBar1 = New Depence_2.ctlEventOverviewScrollBar()
        Me.SizeSlider1 = New Depence_2.SizeSlider()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.SizeSlider2 = New Depence_2.SizeSlider()
        Me.VScrollBar1 = New System.Windows.Forms.VScrollBar()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TableLayoutPanel2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TableLayoutPanel1)
        Me.SplitContainer1.Size = New System.Drawing.Size(978, 621)
        Me.SplitContainer1.SplitterDistance = 228
        Me.SplitContainer1.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.pTrack, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.VuMeterControl1, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(228, 621)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'pTrack
        '
        Me.pTrack.AllowDrop = True
        Me.pTrack.BackColor = System.Drawing.SystemColors.ControlDark
        Me.pTrack.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pTrack.Location = New System.Drawing.Point(3, 56)
        Me.pTrack.Margin = New System.Windows.Forms.Padding(3, 1, 3, 3)
        Me.pTrack.Name = "pTrack"
        Me.pTrack.Size = New System.Drawing.Size(222, 542)
        Me.pTrack.TabIndex = 1
        Me.pTrack.Tag = "XC"
        '
        'VuMeterControl1
        '
        Me.VuMeterControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VuMeterControl1.Location = New System.Drawing.Point(3, 1)
        Me.VuMeterControl1.Margin = New System.Windows.Forms.Padding(3, 1, 3, 3)
        Me.VuMeterControl1.Name = "VuMeterControl1"
        Me.VuMeterControl1.Resolution = Globals.TimeCodeResolution.TC_30
        Me.VuMeterControl1.Size = New System.Drawing.Size(222, 51)
        Me.VuMeterControl1.TabIndex = 12
        Me.VuMeterControl1.Volumen = 100
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.pBlock, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel4, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel5, 1, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(746, 621)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'pBlock
        '
        Me.pBlock.AllowDrop = True
        Me.pBlock.BackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.pBlock.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pBlock.Location = New System.Drawing.Point(3, 56)
        Me.pBlock.Margin = New System.Windows.Forms.Padding(3, 1, 3, 3)
        Me.pBlock.Name = "pBlock"
        Me.pBlock.Size = New System.Drawing.Size(720, 542)
        Me.pBlock.TabIndex = 1
        Me.pBlock.Tag = "XC"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.pRuler, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(726, 55)
        Me.TableLayoutPanel3.TabIndex = 6
        '
        'pRuler
        '
        Me.pRuler.AllowDrop = True
        Me.pRuler.BackColor = System.Drawing.SystemColors.ControlDark
        Me.pRuler.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pRuler.Location = New System.Drawing.Point(3, 3)
        Me.pRuler.Name = "pRuler"
        Me.pRuler.Size = New System.Drawing.Size(720, 49)
        Me.pRuler.TabIndex = 2
        Me.pRuler.Tag = "XC"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.HScrollBar1, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.SizeSlider1, 1, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(0, 601)
        Me.TableLayoutPanel4.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(726, 20)
        Me.TableLayoutPanel4.TabIndex = 7
        '
        'HScrollBar1
        '
        Me.HScrollBar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HScrollBar1.Location = New System.Drawing.Point(0, 0)
        Me.HScrollBar1.Margin = New System.Windows.Forms.Padding(0)
        Me.HScrollBar1.Maximum = 100
        Me.HScrollBar1.Minimum = 0
        Me.HScrollBar1.Name = "HScrollBar1"
        Me.HScrollBar1.SequencerEventsVisible = False
        Me.HScrollBar1.Size = New System.Drawing.Size(576, 20)
        Me.HScrollBar1.TabIndex = 0
        Me.HScrollBar1.Value = 0.0R
        Me.HScrollBar1.ViewWidth = 20.0R
        '
        'SizeSlider1
        '
        Me.SizeSlider1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SizeSlider1.Location = New System.Drawing.Point(579, 3)
        Me.SizeSlider1.Maximum = 4.0!
        Me.SizeSlider1.Minimum = 0.1!
        Me.SizeSlider1.Name = "SizeSlider1"
        Me.SizeSlider1.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SizeSlider1.Size = New System.Drawing.Size(144, 14)
        Me.SizeSlider1.TabIndex = 1
        Me.SizeSlider1.Value = 1.0!
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 1
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.SizeSlider2, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.VScrollBar1, 0, 0)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(726, 55)
        Me.TableLayoutPanel5.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 2
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 124.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(20, 546)
        Me.TableLayoutPanel5.TabIndex = 8
        '
        'SizeSlider2
        '
        Me.SizeSlider2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SizeSlider2.Location = New System.Drawing.Point(3, 425)
        Me.SizeSlider2.Maximum = 4.0!
        Me.SizeSlider2.Minimum = 0.1!
        Me.SizeSlider2.Name = "SizeSlider2"
        Me.SizeSlider2.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.SizeSlider2.Size = New System.Drawing.Size(14, 118)
        Me.SizeSlider2.TabIndex = 0
        Me.SizeSlider2.Value = 1.0!
        '
        'VScrollBar1
        '
        Me.VScrollBar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VScrollBar1.LargeChange = 1
        Me.VScrollBar1.Location = New System.Drawing.Point(0, 0)
        Me.VScrollBar1.Maximum = 0
        Me.VScrollBar1.Name = "VScrollBar1"
        Me.VScrollBar1.Size = New System.Drawing.Size(20, 422)
        Me.VScrollBar1.TabIndex = 4
        '
        'Timer1
        '
        Me.Timer1.Interval = 10
        '
        'TimeLineControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "TimeLineControl"
        Me.Size = New System.Drawing.Size(978, 621)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents VScrollBar1 As System.Windows.Forms.VScrollBar
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents pBlock As ctlDrawingPanel
    Friend WithEvents pTrack As ctlDrawingPanel
    Friend WithEvents pRuler As ctlDrawingPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents HScrollBar1 As ctlEventOverviewScrollBar
    Friend WithEvents VuMeterControl1 As VUMeterControl
    Friend WithEvents SizeSlider1 As Depence_2.SizeSlider
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SizeSlider2 As SizeSlider

End Class
