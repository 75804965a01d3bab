<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScreen_Programmer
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
        Me.components = New System.ComponentModel.Container()
        Me.tiCheckUpdateStatus = New System.Windows.Forms.Timer(Me.components)
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TabPane1 = New DevExpress.XtraBars.Navigation.TabPane()
        Me.TabPage_Value = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.FaderControl = New Depence_2.ctrFaderFeatureControl()
        Me.TabPage_Movement = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.CtrPanTiltMovement1 = New Depence_2.ctrPanTiltMovement()
        Me.TabPage_ColorMix = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.CtrColorMixer1 = New Depence_2.ctrColorMixer()
        Me.TabPage_Effect = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.CtrFXContainer1 = New Depence_2.ctrFXContainer()
        Me.FlyoutPanel2 = New DevExpress.Utils.FlyoutPanel()
        Me.FlyoutPanelControl2 = New DevExpress.Utils.FlyoutPanelControl()
        Me.ilStartBy = New DControls.InputLabel()
        Me.btnApply = New System.Windows.Forms.Button()
        Me.ilSelectOff = New DControls.InputLabel()
        Me.ilSelectOn = New DControls.InputLabel()
        Me.btnSelXnotY_Dummy = New System.Windows.Forms.Button()
        Me.ProgrammerGrid1 = New Depence_2.ProgrammerGrid()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnHighLight = New System.Windows.Forms.ToolStripButton()
        Me.btnSelFirst = New System.Windows.Forms.ToolStripButton()
        Me.btnSelPrev = New System.Windows.Forms.ToolStripButton()
        Me.btnSelNext = New System.Windows.Forms.ToolStripButton()
        Me.btnSelLast = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnSelAll = New System.Windows.Forms.ToolStripButton()
        Me.btnSelEven = New System.Windows.Forms.ToolStripButton()
        Me.btnSelOdd = New System.Windows.Forms.ToolStripButton()
        Me.btnSelLeftWing = New System.Windows.Forms.ToolStripButton()
        Me.btnSelRightWing = New System.Windows.Forms.ToolStripButton()
        Me.btnSelXY = New System.Windows.Forms.ToolStripButton()
        Me.btnInvertSelection = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.btnArrangeByPosition = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnSync = New System.Windows.Forms.ToolStripButton()
        Me.btnPauseFX = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnModeSwitch = New System.Windows.Forms.ToolStripDropDownButton()
        Me.SingleModeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CombineModeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TypeModeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.tsbFullOpen = New System.Windows.Forms.ToolStripButton()
        Me.tsbRelease = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbUpdate = New System.Windows.Forms.ToolStripButton()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.TabPane1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPane1.SuspendLayout()
        Me.TabPage_Value.SuspendLayout()
        Me.TabPage_Movement.SuspendLayout()
        Me.TabPage_ColorMix.SuspendLayout()
        Me.TabPage_Effect.SuspendLayout()
        CType(Me.FlyoutPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlyoutPanel2.SuspendLayout()
        CType(Me.FlyoutPanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlyoutPanelControl2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.SuspendLayout()
        '
        'tiCheckUpdateStatus
        '
        Me.tiCheckUpdateStatus.Interval = 500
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
        Me.SplitContainer1.Panel1.Controls.Add(Me.TabPane1)
        Me.SplitContainer1.Panel1MinSize = 330
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.FlyoutPanel2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnSelXnotY_Dummy)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ProgrammerGrid1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel1)
        Me.SplitContainer1.Size = New System.Drawing.Size(1353, 392)
        Me.SplitContainer1.SplitterDistance = 365
        Me.SplitContainer1.TabIndex = 0
        '
        'TabPane1
        '
        Me.TabPane1.Controls.Add(Me.TabPage_Value)
        Me.TabPane1.Controls.Add(Me.TabPage_Movement)
        Me.TabPane1.Controls.Add(Me.TabPage_ColorMix)
        Me.TabPane1.Controls.Add(Me.TabPage_Effect)
        Me.TabPane1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabPane1.Location = New System.Drawing.Point(0, 0)
        Me.TabPane1.Name = "TabPane1"
        Me.TabPane1.Pages.AddRange(New DevExpress.XtraBars.Navigation.NavigationPageBase() {Me.TabPage_Value, Me.TabPage_Movement, Me.TabPage_ColorMix, Me.TabPage_Effect})
        Me.TabPane1.RegularSize = New System.Drawing.Size(365, 392)
        Me.TabPane1.SelectedPage = Me.TabPage_Movement
        Me.TabPane1.Size = New System.Drawing.Size(365, 392)
        Me.TabPane1.TabIndex = 2
        Me.TabPane1.Text = "TabPane1"
        '
        'TabPage_Value
        '
        Me.TabPage_Value.Caption = "TabNavigationPage1"
        Me.TabPage_Value.Controls.Add(Me.FaderControl)
        Me.TabPage_Value.Name = "TabPage_Value"
        Me.TabPage_Value.PageText = "Value"
        Me.TabPage_Value.Size = New System.Drawing.Size(365, 365)
        '
        'FaderControl
        '
        Me.FaderControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FaderControl.Location = New System.Drawing.Point(0, 0)
        Me.FaderControl.Name = "FaderControl"
        Me.FaderControl.Size = New System.Drawing.Size(365, 365)
        Me.FaderControl.TabIndex = 1
        '
        'TabPage_Movement
        '
        Me.TabPage_Movement.Caption = "TabNavigationPage2"
        Me.TabPage_Movement.Controls.Add(Me.CtrPanTiltMovement1)
        Me.TabPage_Movement.Name = "TabPage_Movement"
        Me.TabPage_Movement.PageText = "Position"
        Me.TabPage_Movement.Size = New System.Drawing.Size(365, 363)
        '
        'CtrPanTiltMovement1
        '
        Me.CtrPanTiltMovement1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CtrPanTiltMovement1.Location = New System.Drawing.Point(0, 0)
        Me.CtrPanTiltMovement1.Name = "CtrPanTiltMovement1"
        Me.CtrPanTiltMovement1.Size = New System.Drawing.Size(365, 363)
        Me.CtrPanTiltMovement1.TabIndex = 1
        '
        'TabPage_ColorMix
        '
        Me.TabPage_ColorMix.Caption = "TabPage_ColorMix"
        Me.TabPage_ColorMix.Controls.Add(Me.CtrColorMixer1)
        Me.TabPage_ColorMix.Name = "TabPage_ColorMix"
        Me.TabPage_ColorMix.PageText = "Color Mix"
        Me.TabPage_ColorMix.Size = New System.Drawing.Size(365, 365)
        '
        'CtrColorMixer1
        '
        Me.CtrColorMixer1.AutoScroll = True
        Me.CtrColorMixer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CtrColorMixer1.Location = New System.Drawing.Point(0, 0)
        Me.CtrColorMixer1.Name = "CtrColorMixer1"
        Me.CtrColorMixer1.Size = New System.Drawing.Size(365, 365)
        Me.CtrColorMixer1.TabIndex = 1
        '
        'TabPage_Effect
        '
        Me.TabPage_Effect.Caption = "TabPage_Effect"
        Me.TabPage_Effect.Controls.Add(Me.CtrFXContainer1)
        Me.TabPage_Effect.Name = "TabPage_Effect"
        Me.TabPage_Effect.PageText = "Effect"
        Me.TabPage_Effect.Size = New System.Drawing.Size(365, 365)
        '
        'CtrFXContainer1
        '
        Me.CtrFXContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CtrFXContainer1.Location = New System.Drawing.Point(0, 0)
        Me.CtrFXContainer1.Name = "CtrFXContainer1"
        Me.CtrFXContainer1.Size = New System.Drawing.Size(365, 365)
        Me.CtrFXContainer1.TabIndex = 1
        '
        'FlyoutPanel2
        '
        Me.FlyoutPanel2.Controls.Add(Me.FlyoutPanelControl2)
        Me.FlyoutPanel2.Location = New System.Drawing.Point(211, 193)
        Me.FlyoutPanel2.Name = "FlyoutPanel2"
        Me.FlyoutPanel2.OwnerControl = Me.btnSelXnotY_Dummy
        Me.FlyoutPanel2.Size = New System.Drawing.Size(179, 94)
        Me.FlyoutPanel2.TabIndex = 7
        '
        'FlyoutPanelControl2
        '
        Me.FlyoutPanelControl2.Controls.Add(Me.ilStartBy)
        Me.FlyoutPanelControl2.Controls.Add(Me.btnApply)
        Me.FlyoutPanelControl2.Controls.Add(Me.ilSelectOff)
        Me.FlyoutPanelControl2.Controls.Add(Me.ilSelectOn)
        Me.FlyoutPanelControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlyoutPanelControl2.FlyoutPanel = Me.FlyoutPanel2
        Me.FlyoutPanelControl2.Location = New System.Drawing.Point(0, 0)
        Me.FlyoutPanelControl2.Name = "FlyoutPanelControl2"
        Me.FlyoutPanelControl2.Size = New System.Drawing.Size(179, 94)
        Me.FlyoutPanelControl2.TabIndex = 0
        '
        'ilStartBy
        '
        Me.ilStartBy.AllowChangeValueMouseUpDown = True
        Me.ilStartBy.AllowInputAfterDoubleClick = True
        Me.ilStartBy.Caption = "Start by"
        Me.ilStartBy.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.ilStartBy.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.ilStartBy.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.ilStartBy.DecimalPlaces = 0
        Me.ilStartBy.Default_Unit_Imperial = """"
        Me.ilStartBy.Default_Unit_Metric = "cm"
        Me.ilStartBy.HideCaption = False
        Me.ilStartBy.Increment = 1.0!
        Me.ilStartBy.IncrementLarge = 10.0!
        Me.ilStartBy.Indeterminate = False
        Me.ilStartBy.InternalSize = Globals.InternalSize.Small
        Me.ilStartBy.Location = New System.Drawing.Point(54, 39)
        Me.ilStartBy.MaxValue = 999.0!
        Me.ilStartBy.MinValue = 1.0!
        Me.ilStartBy.Name = "ilStartBy"
        Me.ilStartBy.ShowValueOnDisable = True
        Me.ilStartBy.Size = New System.Drawing.Size(75, 16)
        Me.ilStartBy.TabIndex = 2
        Me.ilStartBy.UnderlineValue = True
        Me.ilStartBy.UnitText = ""
        Me.ilStartBy.UseMeasurement = False
        Me.ilStartBy.UserDrawText = False
        Me.ilStartBy.UserText = ""
        Me.ilStartBy.Value = 1.0R
        Me.ilStartBy.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.ilStartBy.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.ilStartBy.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ilStartBy.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.ilStartBy.ValueOffset = 0.0!
        Me.ilStartBy.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'btnApply
        '
        Me.btnApply.Location = New System.Drawing.Point(54, 64)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(75, 23)
        Me.btnApply.TabIndex = 1
        Me.btnApply.Text = "Apply"
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'ilSelectOff
        '
        Me.ilSelectOff.AllowChangeValueMouseUpDown = True
        Me.ilSelectOff.AllowInputAfterDoubleClick = True
        Me.ilSelectOff.Caption = "not"
        Me.ilSelectOff.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.ilSelectOff.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.ilSelectOff.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.ilSelectOff.DecimalPlaces = 0
        Me.ilSelectOff.Default_Unit_Imperial = """"
        Me.ilSelectOff.Default_Unit_Metric = "cm"
        Me.ilSelectOff.HideCaption = False
        Me.ilSelectOff.Increment = 1.0!
        Me.ilSelectOff.IncrementLarge = 10.0!
        Me.ilSelectOff.Indeterminate = False
        Me.ilSelectOff.InternalSize = Globals.InternalSize.Small
        Me.ilSelectOff.Location = New System.Drawing.Point(105, 14)
        Me.ilSelectOff.MaxValue = 100.0!
        Me.ilSelectOff.MinValue = 1.0!
        Me.ilSelectOff.Name = "ilSelectOff"
        Me.ilSelectOff.ShowValueOnDisable = True
        Me.ilSelectOff.Size = New System.Drawing.Size(47, 16)
        Me.ilSelectOff.TabIndex = 0
        Me.ilSelectOff.UnderlineValue = True
        Me.ilSelectOff.UnitText = ""
        Me.ilSelectOff.UseMeasurement = False
        Me.ilSelectOff.UserDrawText = False
        Me.ilSelectOff.UserText = ""
        Me.ilSelectOff.Value = 1.0R
        Me.ilSelectOff.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.ilSelectOff.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.ilSelectOff.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ilSelectOff.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.ilSelectOff.ValueOffset = 0.0!
        Me.ilSelectOff.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'ilSelectOn
        '
        Me.ilSelectOn.AllowChangeValueMouseUpDown = True
        Me.ilSelectOn.AllowInputAfterDoubleClick = True
        Me.ilSelectOn.Caption = "Select"
        Me.ilSelectOn.CaptionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.ilSelectOn.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.ilSelectOn.CaptionVerticalAlignment = System.Drawing.StringAlignment.Near
        Me.ilSelectOn.DecimalPlaces = 0
        Me.ilSelectOn.Default_Unit_Imperial = """"
        Me.ilSelectOn.Default_Unit_Metric = "cm"
        Me.ilSelectOn.HideCaption = False
        Me.ilSelectOn.Increment = 1.0!
        Me.ilSelectOn.IncrementLarge = 10.0!
        Me.ilSelectOn.Indeterminate = False
        Me.ilSelectOn.InternalSize = Globals.InternalSize.Small
        Me.ilSelectOn.Location = New System.Drawing.Point(22, 14)
        Me.ilSelectOn.MaxValue = 100.0!
        Me.ilSelectOn.MinValue = 1.0!
        Me.ilSelectOn.Name = "ilSelectOn"
        Me.ilSelectOn.ShowValueOnDisable = True
        Me.ilSelectOn.Size = New System.Drawing.Size(58, 16)
        Me.ilSelectOn.TabIndex = 0
        Me.ilSelectOn.UnderlineValue = True
        Me.ilSelectOn.UnitText = ""
        Me.ilSelectOn.UseMeasurement = False
        Me.ilSelectOn.UserDrawText = False
        Me.ilSelectOn.UserText = ""
        Me.ilSelectOn.Value = 1.0R
        Me.ilSelectOn.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.ilSelectOn.ValueBackgroundColor = System.Drawing.Color.Transparent
        Me.ilSelectOn.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ilSelectOn.ValueForeColor = System.Drawing.SystemColors.Highlight
        Me.ilSelectOn.ValueOffset = 0.0!
        Me.ilSelectOn.ValueVerticalAlignment = System.Drawing.StringAlignment.Far
        '
        'btnSelXnotY_Dummy
        '
        Me.btnSelXnotY_Dummy.Location = New System.Drawing.Point(455, 28)
        Me.btnSelXnotY_Dummy.Name = "btnSelXnotY_Dummy"
        Me.btnSelXnotY_Dummy.Size = New System.Drawing.Size(20, 22)
        Me.btnSelXnotY_Dummy.TabIndex = 8
        Me.btnSelXnotY_Dummy.Text = "x / y"
        Me.btnSelXnotY_Dummy.UseVisualStyleBackColor = True
        Me.btnSelXnotY_Dummy.Visible = False
        '
        'ProgrammerGrid1
        '
        Me.ProgrammerGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ProgrammerGrid1.InputValueType = V3D.TChaseChannel.FADE_VALUE_TYPES.Off_100
        Me.ProgrammerGrid1.Location = New System.Drawing.Point(0, 25)
        Me.ProgrammerGrid1.Name = "ProgrammerGrid1"
        Me.ProgrammerGrid1.ProgrammerViewMode = Depence_2.ProgrammerGrid.ProgrammerViewModes.ViewCombineModules
        Me.ProgrammerGrid1.Size = New System.Drawing.Size(984, 367)
        Me.ProgrammerGrid1.TabIndex = 5
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(984, 25)
        Me.Panel1.TabIndex = 6
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 211.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 91.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 616.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.ToolStrip1, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ToolStrip2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ToolStrip3, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(984, 25)
        Me.TableLayoutPanel1.TabIndex = 9
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator2, Me.btnHighLight, Me.btnSelFirst, Me.btnSelPrev, Me.btnSelNext, Me.btnSelLast, Me.ToolStripSeparator1, Me.btnSelAll, Me.btnSelEven, Me.btnSelOdd, Me.btnSelLeftWing, Me.btnSelRightWing, Me.btnSelXY, Me.btnInvertSelection})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(302, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(199, 25)
        Me.ToolStrip1.TabIndex = 4
        Me.ToolStrip1.Text = "ToolStrip1"
        Me.ToolStrip1.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical90
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        Me.ToolStripSeparator2.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical90
        '
        'btnHighLight
        '
        Me.btnHighLight.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnHighLight.Image = Global.Depence_2.My.Resources.Resources.HighLight1
        Me.btnHighLight.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnHighLight.Name = "btnHighLight"
        Me.btnHighLight.Size = New System.Drawing.Size(23, 22)
        Me.btnHighLight.Text = "ToolStripButton7"
        Me.btnHighLight.ToolTipText = "HighLight"
        '
        'btnSelFirst
        '
        Me.btnSelFirst.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSelFirst.Enabled = False
        Me.btnSelFirst.Image = Global.Depence_2.My.Resources.Resources.PostSel_First
        Me.btnSelFirst.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSelFirst.Name = "btnSelFirst"
        Me.btnSelFirst.Size = New System.Drawing.Size(23, 22)
        Me.btnSelFirst.Text = "ToolStripButton3"
        Me.btnSelFirst.ToolTipText = "Select first"
        Me.btnSelFirst.Visible = False
        '
        'btnSelPrev
        '
        Me.btnSelPrev.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSelPrev.Enabled = False
        Me.btnSelPrev.Image = Global.Depence_2.My.Resources.Resources.PostSel_Prev
        Me.btnSelPrev.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSelPrev.Name = "btnSelPrev"
        Me.btnSelPrev.Size = New System.Drawing.Size(23, 22)
        Me.btnSelPrev.Text = "ToolStripButton4"
        Me.btnSelPrev.ToolTipText = "Select previouse"
        Me.btnSelPrev.Visible = False
        '
        'btnSelNext
        '
        Me.btnSelNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSelNext.Enabled = False
        Me.btnSelNext.Image = Global.Depence_2.My.Resources.Resources.PostSel_Next
        Me.btnSelNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSelNext.Name = "btnSelNext"
        Me.btnSelNext.Size = New System.Drawing.Size(23, 22)
        Me.btnSelNext.Text = "ToolStripButton5"
        Me.btnSelNext.ToolTipText = "Select next"
        Me.btnSelNext.Visible = False
        '
        'btnSelLast
        '
        Me.btnSelLast.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSelLast.Enabled = False
        Me.btnSelLast.Image = Global.Depence_2.My.Resources.Resources.PostSel_Last
        Me.btnSelLast.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSelLast.Name = "btnSelLast"
        Me.btnSelLast.Size = New System.Drawing.Size(23, 22)
        Me.btnSelLast.Text = "ToolStripButton1"
        Me.btnSelLast.ToolTipText = "Select last"
        Me.btnSelLast.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        Me.ToolStripSeparator1.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical90
        '
        'btnSelAll
        '
        Me.btnSelAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSelAll.Enabled = False
        Me.btnSelAll.Image = Global.Depence_2.My.Resources.Resources.PostSel_All
        Me.btnSelAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSelAll.Name = "btnSelAll"
        Me.btnSelAll.Size = New System.Drawing.Size(23, 22)
        Me.btnSelAll.Text = "ToolStripButton2"
        Me.btnSelAll.ToolTipText = "Select all"
        '
        'btnSelEven
        '
        Me.btnSelEven.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSelEven.Image = Global.Depence_2.My.Resources.Resources.EvenSelect
        Me.btnSelEven.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSelEven.Name = "btnSelEven"
        Me.btnSelEven.Size = New System.Drawing.Size(23, 22)
        Me.btnSelEven.Text = "ToolStripButton1"
        Me.btnSelEven.ToolTipText = "Select even"
        '
        'btnSelOdd
        '
        Me.btnSelOdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSelOdd.Image = Global.Depence_2.My.Resources.Resources.OddSelect
        Me.btnSelOdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSelOdd.Name = "btnSelOdd"
        Me.btnSelOdd.Size = New System.Drawing.Size(23, 22)
        Me.btnSelOdd.Text = "ToolStripButton2"
        Me.btnSelOdd.ToolTipText = "Select odd"
        '
        'btnSelLeftWing
        '
        Me.btnSelLeftWing.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSelLeftWing.Image = Global.Depence_2.My.Resources.Resources.SelectLeftWing
        Me.btnSelLeftWing.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSelLeftWing.Name = "btnSelLeftWing"
        Me.btnSelLeftWing.Size = New System.Drawing.Size(23, 22)
        Me.btnSelLeftWing.Text = "ToolStripButton1"
        Me.btnSelLeftWing.ToolTipText = "Select left Wing"
        '
        'btnSelRightWing
        '
        Me.btnSelRightWing.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSelRightWing.Image = Global.Depence_2.My.Resources.Resources.SelectRightWing
        Me.btnSelRightWing.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSelRightWing.Name = "btnSelRightWing"
        Me.btnSelRightWing.Size = New System.Drawing.Size(23, 22)
        Me.btnSelRightWing.Text = "ToolStripButton3"
        Me.btnSelRightWing.ToolTipText = "Select right Wing"
        '
        'btnSelXY
        '
        Me.btnSelXY.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSelXY.Image = Global.Depence_2.My.Resources.Resources.SelectXnotY_16
        Me.btnSelXY.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSelXY.Name = "btnSelXY"
        Me.btnSelXY.Size = New System.Drawing.Size(23, 22)
        Me.btnSelXY.ToolTipText = "Select X not Y"
        '
        'btnInvertSelection
        '
        Me.btnInvertSelection.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnInvertSelection.Image = Global.Depence_2.My.Resources.Resources.Invert
        Me.btnInvertSelection.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnInvertSelection.Name = "btnInvertSelection"
        Me.btnInvertSelection.Size = New System.Drawing.Size(23, 22)
        Me.btnInvertSelection.Text = "ToolStripButton1"
        Me.btnInvertSelection.ToolTipText = "Invert Selection"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnArrangeByPosition, Me.ToolStripButton2, Me.btnSync, Me.btnPauseFX, Me.ToolStripSeparator6, Me.btnModeSwitch})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(190, 25)
        Me.ToolStrip2.TabIndex = 5
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'btnArrangeByPosition
        '
        Me.btnArrangeByPosition.Image = Global.Depence_2.My.Resources.Resources.Arr_Diag1
        Me.btnArrangeByPosition.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnArrangeByPosition.Name = "btnArrangeByPosition"
        Me.btnArrangeByPosition.Size = New System.Drawing.Size(100, 22)
        Me.btnArrangeByPosition.Text = "Selection Tool"
        Me.btnArrangeByPosition.ToolTipText = "Show Arranger Tool"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(6, 25)
        '
        'btnSync
        '
        Me.btnSync.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSync.Image = Global.Depence_2.My.Resources.Resources.TrackStream
        Me.btnSync.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSync.Name = "btnSync"
        Me.btnSync.Size = New System.Drawing.Size(23, 22)
        Me.btnSync.Text = "Synchronize Effects"
        Me.btnSync.ToolTipText = "Synchronize Effects"
        '
        'btnPauseFX
        '
        Me.btnPauseFX.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPauseFX.Image = Global.Depence_2.My.Resources.Resources.pause
        Me.btnPauseFX.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPauseFX.Name = "btnPauseFX"
        Me.btnPauseFX.Size = New System.Drawing.Size(23, 22)
        Me.btnPauseFX.Text = "Pause Effects"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'btnModeSwitch
        '
        Me.btnModeSwitch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnModeSwitch.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SingleModeToolStripMenuItem, Me.CombineModeToolStripMenuItem, Me.TypeModeToolStripMenuItem})
        Me.btnModeSwitch.Image = Global.Depence_2.My.Resources.Resources.ModeCombine
        Me.btnModeSwitch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnModeSwitch.Name = "btnModeSwitch"
        Me.btnModeSwitch.Size = New System.Drawing.Size(29, 22)
        Me.btnModeSwitch.Text = "ToolStripDropDownButton1"
        Me.btnModeSwitch.ToolTipText = "Programmer View Modes"
        '
        'SingleModeToolStripMenuItem
        '
        Me.SingleModeToolStripMenuItem.Image = Global.Depence_2.My.Resources.Resources.ModeSingle
        Me.SingleModeToolStripMenuItem.Name = "SingleModeToolStripMenuItem"
        Me.SingleModeToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.SingleModeToolStripMenuItem.Text = "Single View Mode"
        '
        'CombineModeToolStripMenuItem
        '
        Me.CombineModeToolStripMenuItem.Image = Global.Depence_2.My.Resources.Resources.ModeCombine
        Me.CombineModeToolStripMenuItem.Name = "CombineModeToolStripMenuItem"
        Me.CombineModeToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.CombineModeToolStripMenuItem.Text = "Combine Modules"
        '
        'TypeModeToolStripMenuItem
        '
        Me.TypeModeToolStripMenuItem.Image = Global.Depence_2.My.Resources.Resources.ModeType
        Me.TypeModeToolStripMenuItem.Name = "TypeModeToolStripMenuItem"
        Me.TypeModeToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.TypeModeToolStripMenuItem.Text = "Combine same Fixture Types"
        '
        'ToolStrip3
        '
        Me.ToolStrip3.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbFullOpen, Me.tsbRelease, Me.ToolStripSeparator3, Me.tsbUpdate})
        Me.ToolStrip3.Location = New System.Drawing.Point(211, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(78, 25)
        Me.ToolStrip3.TabIndex = 7
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'tsbFullOpen
        '
        Me.tsbFullOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbFullOpen.Image = Global.Depence_2.My.Resources.Resources.FullOpen_32
        Me.tsbFullOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbFullOpen.Name = "tsbFullOpen"
        Me.tsbFullOpen.Size = New System.Drawing.Size(23, 22)
        Me.tsbFullOpen.Text = "ToolStripButton1"
        Me.tsbFullOpen.ToolTipText = "Full Open"
        '
        'tsbRelease
        '
        Me.tsbRelease.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbRelease.Image = Global.Depence_2.My.Resources.Resources.Release_32
        Me.tsbRelease.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRelease.Name = "tsbRelease"
        Me.tsbRelease.Size = New System.Drawing.Size(23, 22)
        Me.tsbRelease.Text = "Release"
        Me.tsbRelease.ToolTipText = "Release"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'tsbUpdate
        '
        Me.tsbUpdate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbUpdate.Image = Global.Depence_2.My.Resources.Resources.UpdateScene_32
        Me.tsbUpdate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbUpdate.Name = "tsbUpdate"
        Me.tsbUpdate.Size = New System.Drawing.Size(23, 22)
        Me.tsbUpdate.Text = "ToolStripButton2"
        Me.tsbUpdate.ToolTipText = "Update Scene / Palette"
        '
        'frmScreen_Programmer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1353, 392)
        Me.Controls.Add(Me.SplitContainer1)
        Me.DockAreas = CType((WeifenLuo.WinFormsUI.Docking.DockAreas.Document Or WeifenLuo.WinFormsUI.Docking.DockAreas.Float), WeifenLuo.WinFormsUI.Docking.DockAreas)
        Me.HideOnClose = True
        Me.Name = "frmScreen_Programmer"
        Me.Text = "Programmer"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.TabPane1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPane1.ResumeLayout(False)
        Me.TabPage_Value.ResumeLayout(False)
        Me.TabPage_Movement.ResumeLayout(False)
        Me.TabPage_ColorMix.ResumeLayout(False)
        Me.TabPage_Effect.ResumeLayout(False)
        CType(Me.FlyoutPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlyoutPanel2.ResumeLayout(False)
        CType(Me.FlyoutPanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlyoutPanelControl2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents cpMainPage As DControls.CollapsPanel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnHighLight As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSelAll As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSelFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSelPrev As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSelNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSelLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSelEven As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSelOdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ProgrammerGrid1 As Depence_2.ProgrammerGrid
    Friend WithEvents tiCheckUpdateStatus As System.Windows.Forms.Timer
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnSync As System.Windows.Forms.ToolStripButton
    Friend WithEvents FaderControl As Depence_2.ctrFaderFeatureControl
    Friend WithEvents CtrPanTiltMovement1 As Depence_2.ctrPanTiltMovement
    Friend WithEvents CtrColorMixer1 As Depence_2.ctrColorMixer
    Friend WithEvents CtrFXContainer1 As Depence_2.ctrFXContainer
    Friend WithEvents TabPane1 As DevExpress.XtraBars.Navigation.TabPane
    Friend WithEvents TabPage_Value As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents TabPage_Movement As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents TabPage_ColorMix As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents TabPage_Effect As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbRelease As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbUpdate As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbFullOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnPauseFX As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnArrangeByPosition As System.Windows.Forms.ToolStripButton
    Friend WithEvents FlyoutPanel2 As DevExpress.Utils.FlyoutPanel
    Friend WithEvents FlyoutPanelControl2 As DevExpress.Utils.FlyoutPanelControl
    Friend WithEvents ilStartBy As DControls.InputLabel
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents ilSelectOff As DControls.InputLabel
    Friend WithEvents ilSelectOn As DControls.InputLabel
    Friend WithEvents btnSelXnotY_Dummy As System.Windows.Forms.Button
    Friend WithEvents btnSelXY As System.Windows.Forms.ToolStripButton
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnSelLeftWing As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSelRightWing As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnInvertSelection As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnModeSwitch As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents SingleModeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CombineModeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TypeModeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
