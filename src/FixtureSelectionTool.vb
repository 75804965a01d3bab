' Presents a fixture selection tool's arrangement settings and writes the user's edits back to it.
' SetToolValues copies the tool's state into the controls, and each control handler pushes one
' value back to the tool. The inited flag is raised during both filling routines so that handlers
' fired by programmatic changes return early and do not write back. Two global events reload the
' controls from the tool, and Apply synchronizes the programmer chase's effect before applying the
' tool.
Imports V3D

Public Class FixtureSelectionTool

    Dim selectionTool As TFixtureSelectionTool
    ''' <summary>
    ''' Guard flag: while True, every change handler returns without touching the tool. SetToolItems
    ''' and SetToolValues set it True and reset it to False when they finish.
    ''' </summary>
    Dim inited As Boolean = False


    Private Sub SetToolItems()
        inited = True
        ' The order of these buttons is the index that is exchanged with ArrangerType, so adding
        ' or reordering items shifts every arrange type.
        SnButtonGroup1.Items.Add(New DControls.ButtonGroupItem("", My.Resources.Arr_SelID_24))
        SnButtonGroup1.Items.Add(New DControls.ButtonGroupItem("", My.Resources.Arr_PatchID_24))
        SnButtonGroup1.Items.Add(New DControls.ButtonGroupItem("", My.Resources.Arr_Horicont))
        SnButtonGroup1.Items.Add(New DControls.ButtonGroupItem("", My.Resources.Arr_Vertic))
        SnButtonGroup1.Items.Add(New DControls.ButtonGroupItem("", My.Resources.Arr_Diag1))
        SnButtonGroup1.Items.Add(New DControls.ButtonGroupItem("", My.Resources.Arr_Diag2))
        SnButtonGroup1.Items.Add(New DControls.ButtonGroupItem("", My.Resources.Arr_Drop))
        SnButtonGroup1.Items.Add(New DControls.ButtonGroupItem("", My.Resources.Arr_Radar))
        SnButtonGroup1.Items.Add(New DControls.ButtonGroupItem("", My.Resources.Arr_Random))

        ' These button indices are exchanged directly with PanoramaType, so their order must match
        ' that property's values.
        SnButtonGroup2.Items.Add(New DControls.ButtonGroupItem("", My.Resources.ArrNone))
        SnButtonGroup2.Items.Add(New DControls.ButtonGroupItem("", My.Resources.ArrRL))
        SnButtonGroup2.Items.Add(New DControls.ButtonGroupItem("", My.Resources.ArrLR))
        SnButtonGroup2.Items.Add(New DControls.ButtonGroupItem("", My.Resources.ArrMidOut))
        SnButtonGroup2.Items.Add(New DControls.ButtonGroupItem("", My.Resources.ArrOutMid))


        ' Clearing first keeps the three plane entries from being duplicated if the list is filled
        ' again.
        cmbArrangePlane.Items.Clear()
        cmbArrangePlane.Items.Add(Defines.LayoutViewOrientation.vieworientation_Top)
        cmbArrangePlane.Items.Add(Defines.LayoutViewOrientation.vieworientation_Front)
        cmbArrangePlane.Items.Add(Defines.LayoutViewOrientation.vieworientation_Side)
        inited = False
    End Sub
    Sub New(selectionTool As TFixtureSelectionTool)
        Me.inited = True
        ' This call is required by the designer.
        InitializeComponent()

        Translator.TranslateControl(Me)

        ' Add any initialization after the InitializeComponent() call.
        SetToolItems()
        AddHandler TEvent.PanoramaChanged, AddressOf Me.Temporary
        AddHandler TEvent.AfterSelectionChange, AddressOf Me.Temporary1
        ' The tool must be assigned before SetToolValues runs, because that method dereferences
        ' it.
        Me.selectionTool = selectionTool
        Me.SetToolValues()
    End Sub

    Private Sub SetToolValues()

        inited = True
        ' With schematic-view selection, the plane combo is locked, but its value is still loaded
        ' below.
        If Me.selectionTool.SelectFromSchematicView Then
            cmbArrangePlane.Enabled = False
        Else
            cmbArrangePlane.Enabled = True
        End If

        Me.SnButtonGroup1.SelectedIndex = Me.selectionTool.ArrangerType
        ' SelectedIndex is compared as an ordinal of GraphicArrangeTypes, so the panels appear
        ' only for types up to Patch.
        Me.CollapsePanel2.Visible = (Me.SnButtonGroup1.SelectedIndex <= GraphicArrangeTypes.Patch)
        Me.CollapsePanel3.Visible = (Me.SnButtonGroup1.SelectedIndex <= GraphicArrangeTypes.Patch)
        Me.SnButtonGroup2.SelectedIndex = Me.selectionTool.PanoramaType

        ' These are separate checks. If the mode matches none of the three, no radio button is
        ' changed and the earlier check stays.
        If (Me.selectionTool.ArrangerMode = ArrangerModes.ArrangeByFixture) Then Me.rbByFix.Checked = True
        If (Me.selectionTool.ArrangerMode = ArrangerModes.ArrangeByMachine) Then Me.rbSingle.Checked = True
        If (Me.selectionTool.ArrangerMode = ArrangerModes.ArrangeBySubFixture) Then Me.rbBySub.Checked = True

        Me.nudWings.Value = Me.selectionTool.WingCount
        Me.nudBlocks.Value = Me.selectionTool.BlockCount
        Me.chkArrInvert.Checked = Me.selectionTool.InvertSelection
        Me.cmbArrangePlane.SelectedItem = Me.selectionTool.ArrangerPlane

        Me.chkSymetricMirror.Checked = Me.selectionTool.MirrorWings

        ' The preview is fed the same three values so that it matches the numeric and checkbox
        ' controls.
        Me.WingsBlocksPreview1.SetWingCount(Me.selectionTool.WingCount)
        Me.WingsBlocksPreview1.SetBlockCount(Me.selectionTool.BlockCount)
        Me.WingsBlocksPreview1.SetIsSymetricMirror(Me.selectionTool.MirrorWings)

        inited = False
    End Sub

    Private Sub SnButtonGroup1_OnChangeSelectedIndex(sender As Object, e As EventArgs) Handles SnButtonGroup1.OnChangeSelectedIndex

        If (inited) Then Return

        Me.selectionTool.ArrangerType = Me.SnButtonGroup1.SelectedIndex

        ' Same visibility rule as SetToolValues, and it must stay in step with it.
        If (Me.SnButtonGroup1.SelectedIndex <= GraphicArrangeTypes.Patch) Then
            Me.CollapsePanel2.Visible = True
            Me.CollapsePanel3.Visible = True
        Else
            Me.CollapsePanel2.Visible = False
            Me.CollapsePanel3.Visible = False
        End If

    End Sub

    Private Sub SnButtonGroup2_OnChangeSelectedIndex(sender As Object, e As EventArgs) Handles SnButtonGroup2.OnChangeSelectedIndex
        If (inited) Then Return
        Me.selectionTool.PanoramaType = Me.SnButtonGroup2.SelectedIndex
    End Sub

    Private Sub rbByFix_CheckedChanged(sender As Object, e As EventArgs) Handles rbByFix.CheckedChanged
        If (inited) Then Return

        ' CheckedChanged also fires on the button being unchecked. Only the newly checked button
        ' writes the mode, so one switch produces one write.
        If (sender.checked) Then
            Me.selectionTool.ArrangerMode = ArrangerModes.ArrangeByFixture
        End If
    End Sub
    Private Sub rbsingle_CheckedChanged(sender As Object, e As EventArgs) Handles rbSingle.CheckedChanged
        If (inited) Then Return
        If (sender.checked) Then
            Me.selectionTool.ArrangerMode = ArrangerModes.ArrangeByMachine
        End If

    End Sub
    Private Sub rbsinSubgle_CheckedChanged(sender As Object, e As EventArgs) Handles rbBySub.CheckedChanged
        If (inited) Then Return
        If (sender.checked) Then
            Me.selectionTool.ArrangerMode = ArrangerModes.ArrangeBySubFixture
        End If

    End Sub

    Private Sub chkArrInvert_CheckedChanged(sender As Object, e As EventArgs) Handles chkArrInvert.CheckedChanged
        If (inited) Then Return
        Me.selectionTool.InvertSelection = chkArrInvert.Checked
    End Sub

    Private Sub nudWings_ValueChanged(sender As Object, e As EventArgs) Handles nudWings.ValueChanged
        If (inited) Then Return
        ' The decimal spinner value is converted to an integer for both the tool and the preview,
        ' which keeps them in agreement.
        Me.selectionTool.WingCount = Convert.ToInt32(nudWings.Value)
        Me.WingsBlocksPreview1.SetWingCount(Convert.ToInt32(nudWings.Value))
    End Sub

    Private Sub nudBlocks_ValueChanged(sender As Object, e As EventArgs) Handles nudBlocks.ValueChanged
        If (inited) Then Return
        Me.selectionTool.BlockCount = Convert.ToInt32(nudBlocks.Value)
        Me.WingsBlocksPreview1.SetBlockCount(Convert.ToInt32(nudBlocks.Value))
    End Sub

    Private Sub chkSymetricMirror_CheckedChanged(sender As Object, e As EventArgs) Handles chkSymetricMirror.CheckedChanged
        If (inited) Then Return
        Me.selectionTool.MirrorWings = chkSymetricMirror.Checked
        Me.WingsBlocksPreview1.SetIsSymetricMirror(chkSymetricMirror.Checked)
    End Sub

    Private Sub cmbArrangePlane_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbArrangePlane.SelectedIndexChanged
        If (inited) Then Return
        ' The combo holds LayoutViewOrientation values, so the selected object is an orientation
        ' and is passed through unchanged.
        Me.selectionTool.ArrangerPlane = cmbArrangePlane.SelectedItem
    End Sub

    Private Sub btnApply_Click(sender As Object, e As EventArgs) Handles btnApply.Click
        ' The chase effect is synchronized first, and only then are the tool's settings applied.
        Core.Session.Project.ProgrammerTools.GetProgrammerChase.SynchonizeEffect()
        Me.selectionTool.Apply()
    End Sub
    ''' <summary>
    ''' Handles PanoramaChanged by reloading every control from the tool. SetToolValues raises the
    ''' guard, so the reload does not write back.
    ''' </summary>
    Private Sub Temporary()

        Me.SetToolValues()
    End Sub
    ''' <summary>
    ''' Handles AfterSelectionChange in the same way, refreshing all controls with the tool's
    ''' current values.
    ''' </summary>
    Private Sub Temporary1()

        Me.SetToolValues()
    End Sub
End Class
