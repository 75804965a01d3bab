''' <summary>
''' Hosts the programmer screen, which turns the project's current fixture selection into a
''' parameter grid and keeps the fader, color mixer, pan/tilt and effect panels tied to the columns
''' picked in that grid. Global V3D events drive it: a project load wires in the selection manager
''' and programmer tools, and each selection change rebuilds the grid and sends a post-selection
''' back to the programmer tools. Toolbar buttons narrow that post-selection to subsets of the
''' pre-selected sub-fixtures, either through filters on the selection manager or by stepping a
''' 1-based cursor through them one at a time. A timer marks the tab while the programmer chase
''' holds channels and blinks the highlight button while highlighting is on.
''' </summary>
Public Class frmScreen_Programmer

    ''' <summary>
    ''' Holds the DMX sources of the grid columns picked last; the parameterless
    ''' Event_ColumnSelectionChanged replays it to the fader, mixer and movement controls.
    ''' </summary>
    Private MySelectedSources As New List(Of V3D.TSource_DMX)
    Private MySelectedFeatures As List(Of V3D.TBaseFeature)

    Private DoSelection As Boolean = False
    Private SelManager As V3D.TSelectionManager
    Private ProgrammerTools As V3D.TProgrammerTools
    Private MyProject As V3D.TProject

    Private MySelectedFixtures As New List(Of V3D.TSubFixture)
    Private DoFlash As Boolean
    Private image_hightLight As Image = My.Resources.HighLight1
    Private image_hightLightchecket As Image = My.Resources.Highlight
    ''' <summary>
    ''' Is a 1-based position in SelManager.PreSelectedSubFixtures for the first/prev/next/last
    ''' buttons, where 0 means no single fixture is stepped to; the filter and highlight actions
    ''' reset it to 0.
    ''' </summary>
    Private currentIndexPreSel As Integer = 0

#Region "Init"

    Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        V3D.Translator.TranslateForm(Me)
        ' These handlers subscribe to shared V3D events, so they can fire whenever another part of
        ' the program raises those events, not only while this form has focus.
        AddHandler V3D.TEvent.AfterLoadProject, AddressOf Event_AfterLoadFull
        AddHandler V3D.TEvent.AfterClickRelease, AddressOf Event_AfterClickRelease
        AddHandler V3D.TEvent.AfterSelectionChange, AddressOf Event_AfterSelectionChange
        AddHandler V3D.TEvent.UpdateProgrammerPages, AddressOf Event_UodateProgrammerPages
        AddHandler V3D.TEvent.PanoramaChanged, AddressOf Event_PanoramaChanged
        AddHandler V3D.TEvent.Change_Enabled_UpdateSceneButton, AddressOf Event_AfterEnableUpdateSceneButton
        AddHandler V3D.TEvent.SetProgrammerParameterFilter, AddressOf Event_SetProgrammerParameterFilter
        AddHandler V3D.TEvent.ResetProgrammerParameterFilter, AddressOf Event_ResetProgrammerParameterFilter
        AddHandler V3D.TEvent.RefreshProgrammerPage, AddressOf Event_RefreshProgrammerPage

    End Sub


    ''' <summary>
    ''' Assigning the base project to MyProject relies on an implicit narrowing conversion to
    ''' TProject.
    ''' </summary>
    Private Sub Event_AfterLoadFull(ByVal TheProject As V3D.TBaseProject)
        MyProject = TheProject
        ProgrammerGrid1.InitOneTime(TheProject)
        FaderControl.InitOneTime(TheProject)

        SelManager = TheProject.SelectionManager

        ProgrammerTools = MyProject.ProgrammerTools

        SetPostSelectionBtnEnableState(False)
        ' The status timer starts only here, after ProgrammerTools is assigned, because its tick
        ' reads ProgrammerTools.
        tiCheckUpdateStatus.Enabled = True
        tsbUpdate.Enabled = False

        ' Must run after SelManager and ProgrammerTools are set, because the combine-mode handler
        ' it calls re-runs Event_AfterSelectionChange, which uses both.
        SetProgrammerToCombineViewMode()

    End Sub


    Private Sub Event_SetProgrammerParameterFilter(Prog_ParaType As Globals.PARAMETER_TYPES, ChannelType As Integer)
        ProgrammerGrid1.SetParameterFilter(Prog_ParaType, ChannelType)
    End Sub
    Private Sub Event_ResetProgrammerParameterFilter()
        ProgrammerGrid1.ResetParameterFilter()
    End Sub


    Private Sub Event_AfterSelectionChange(CurrentSelSignature As Object)

        ' Selection events can arrive before any project is loaded; without a project,
        ' ProgrammerTools and SelManager are still Nothing.
        If MyProject Is Nothing Then
            Exit Sub
        Else

        End If

        DoSelection = True
        btnSync.Checked = False

        FaderControl.Reset()
        currentIndexPreSel = 0

        Dim useFixture As Boolean = False
        ' In a session started as FixtureBuilder, selected sub-fixtures are gathered as whole
        ' fixtures.
        If Core.SessionStartMode = Core.SessionStartModes.FixtureBuilder Then
            useFixture = True
            Me.IsAccessible = True
        End If

        Dim CombineMode As Boolean = False
        ' The grid's view mode decides whether GetSelectedSubFixtures groups the selection as
        ' combined modules.
        If ProgrammerGrid1.ProgrammerViewMode = ProgrammerGrid.ProgrammerViewModes.ViewCombineModules Then
            CombineMode = True
        End If

        Dim Selection As List(Of V3D.TSubFixture) = ProgrammerTools.GetSelectedSubFixtures(CombineMode, useFixture)
        tsbFullOpen.Enabled = True
        ' An empty selection also drops any parameter filter, so the next non-empty selection
        ' starts unfiltered.
        If Selection.Count = 0 Then
            tsbFullOpen.Enabled = False
            Event_ResetProgrammerParameterFilter()
        End If

        Call Event_PostSelectionChanged(Selection)

        'Apply the Post Filter
        ProgrammerTools.SetPostSelectedFixtures(Selection)

        ' This overrides the tsbFullOpen state set a few lines above, because
        ' SetPostSelectionBtnEnableState sets it too; the final state follows the pre-selection
        ' count, not the post-selection count.
        If SelManager.PreSelectedSubFixtures.Count > 0 Then
            SetPostSelectionBtnEnableState(True)
        Else
            SetPostSelectionBtnEnableState(False)
        End If

        btnHighLight.Checked = False

        ProgrammerGrid1.UpdateProgrammerValues()

        DoSelection = False

    End Sub


    Private Sub Event_RefreshProgrammerPage(Arg As Object)
        ProgrammerGrid1.UpdateProgrammerValues()
    End Sub

    Private Sub Event_PanoramaChanged(Arg As Object)

        ProgrammerTools.SynchronizeProgrammerEffects()

    End Sub


    Private Sub Event_UodateProgrammerPages(sender As Object, e As EventArgs)
        ProgrammerGrid1.UpdateProgrammerValues()
    End Sub
    Private Sub Event_AfterClickRelease(Arg As Object)
        ProgrammerGrid1.UpdateProgrammerValues()
        Call FixPageIcons()
    End Sub

    Private Sub Event_AfterEnableUpdateSceneButton(sender As Object, e As Boolean)
        tsbUpdate.Enabled = e
    End Sub



#End Region

    ''' <summary>
    ''' Central refresh for a new post-selection: rebuild the grid for these sub-fixtures, refresh
    ''' its function list, then pull current values. It does not tell ProgrammerTools about the
    ''' selection, so callers that need the programmer to follow also call SetPostSelectedFixtures.
    ''' </summary>
    Private Sub Event_PostSelectionChanged(ByVal _MySelectedFixtures As List(Of V3D.TSubFixture))

        MySelectedFixtures = _MySelectedFixtures
        ProgrammerGrid1.CreateGrid(MySelectedFixtures)
        ProgrammerGrid1.UpdateFunctionList()

        'Es müssen Parameter synchronisiert werden
        ProgrammerGrid1.UpdateProgrammerValues()

    End Sub

    ''' <summary>
    ''' Chooses the editor for a clicked parameter column by type: color-mix columns open the color
    ''' mixer and color effects, form-move columns open pan/tilt and form effects, and every other
    ''' type opens values and wave effects.
    ''' </summary>
    Private Sub Event_ParameterColumnSelectionChanged(sender As Object, Prog_ParaType As Globals.PARAMETER_TYPES, ByVal _Selected_Sources As List(Of V3D.TSource_DMX)) Handles ProgrammerGrid1.ParameterColumnSelectionChanged

        MySelectedSources = _Selected_Sources

        'Check if color grid is selected
        If Prog_ParaType = Globals.PARAMETER_TYPES.COLOR_MIX Then
            Call Set_Tab_to_ColorMixer(Nothing)
            CtrFXContainer1.ShowFX_Color(_Selected_Sources)
        ElseIf Prog_ParaType = Globals.PARAMETER_TYPES.FORM_MOVES Then
            Call Set_Tab_to_PanTiltMovements(Nothing)
            CtrFXContainer1.ShowFX_Forms(_Selected_Sources)
        Else
            Call Set_Tab_to_Values(Nothing)
            CtrFXContainer1.ShowFX_Wave(_Selected_Sources)
        End If


    End Sub

    Private Sub Event_ColumnSelectionChanged(sender As Object, ByVal _Selected_Sources As List(Of V3D.TSource_DMX), _Selected_Features As List(Of V3D.TBaseFeature)) Handles ProgrammerGrid1.ColumnSelectionChanged
        MySelectedSources = _Selected_Sources
        MySelectedFeatures = _Selected_Features
        Call Event_ColumnSelectionChanged()
    End Sub
    ''' <summary>
    ''' Sends the stored sources and features to every editor, moves to the value tab, shows wave
    ''' effects and announces the new source list to the rest of the program. Release calls it as
    ''' well to refresh the editors.
    ''' </summary>
    Private Sub Event_ColumnSelectionChanged()

        FaderControl.OnSelectionChange(MySelectedSources, MySelectedFeatures)
        CtrColorMixer1.OnSelectionChange(MySelectedSources, MySelectedFeatures)
        CtrPanTiltMovement1.OnSelectionChange(MySelectedSources, MySelectedFeatures)
        Set_Tab_to_Values(Nothing)
        CtrFXContainer1.ShowFX_Wave(MySelectedSources)

        V3D.TEvent.Raise_ProgrammerGrid_SelectedSourcesChanged(MySelectedSources)
    End Sub

    Private Sub Set_Tab_to_ColorMixer(Arg As Object)
        ' If the effect page is already showing it stays in front; the same check appears in the
        ' two helpers below.
        If TabPane1.SelectedPage IsNot TabPage_Effect Then TabPane1.SelectedPage = TabPage_ColorMix
    End Sub

    Private Sub Set_Tab_to_Values(Arg As Object)
        If TabPane1.SelectedPage IsNot TabPage_Effect Then TabPane1.SelectedPage = TabPage_Value
    End Sub

    Private Sub Set_Tab_to_PanTiltMovements(Arg As Object)
        If TabPane1.SelectedPage IsNot TabPage_Effect Then TabPane1.SelectedPage = TabPage_Movement
    End Sub

    ''' <summary>
    ''' Order matters: the channels are released first, then values are refreshed everywhere, then
    ''' the editors reload from the released state, and last the post-selection change is announced.
    ''' </summary>
    Private Sub tsbRelease_Click(sender As Object, e As EventArgs) Handles tsbRelease.Click
        Call ProgrammerTools.ReleaseChannels()
        Call V3D.TEvent.Raise_UpdateProgrammerValues(Me)
        Call Event_ColumnSelectionChanged()
        V3D.TEvent.Raise_AfterPostSelectionChanged(Me)
    End Sub

    Private Sub tsbUpdate_Click(sender As Object, e As EventArgs) Handles tsbUpdate.Click
        Call ProgrammerTools.UpdateSceneOrPalette()
    End Sub

#Region "ExternFader"
    ''' <summary>
    ''' Passes grid edits to the fader control, so manual entry and mouse drags in the grid go
    ''' through the same value path as the fader.
    ''' </summary>
    Private Sub ProgrammerGrid1_OnSetValueManuell(sender As Object) Handles ProgrammerGrid1.OnSetValueManuell
        FaderControl.ExternDoubleClickOnFaderLabel()
    End Sub


    Private Sub ProgrammerGrid1_OnSetValueFromMouse(sender As Object, User_Value As Single) Handles ProgrammerGrid1.OnSetValueFromMouse
        FaderControl.ExternChangeValue(User_Value)
    End Sub

#End Region


    Private Sub tsbFullOpen_Click(sender As Object, e As EventArgs) Handles tsbFullOpen.Click
        Call ProgrammerTools.FullOpen()
    End Sub

    ''' <summary>
    ''' Toggles highlighting, shows the step buttons only while it is on, and resets the
    ''' post-selection to the whole pre-selection, both in the grid and in ProgrammerTools.
    ''' </summary>
    Private Sub btnHighLight_Click(sender As Object, e As EventArgs) Handles btnHighLight.Click

        currentIndexPreSel = 0
        ProgrammerTools.HighLightEnabled = Not ProgrammerTools.HighLightEnabled

        btnSelFirst.Visible = ProgrammerTools.HighLightEnabled
        btnSelPrev.Visible = ProgrammerTools.HighLightEnabled
        btnSelNext.Visible = ProgrammerTools.HighLightEnabled
        btnSelLast.Visible = ProgrammerTools.HighLightEnabled

        Call Event_PostSelectionChanged(SelManager.PreSelectedSubFixtures.Values.ToList())

        ProgrammerTools.SetPostSelectedFixtures(SelManager.PreSelectedSubFixtures.Values.ToList())

    End Sub


    ''' <summary>
    ''' Switches the whole post-selection toolbar at once; tsbFullOpen is included, so callers that
    ''' set it separately must do so after this call.
    ''' </summary>
    Private Sub SetPostSelectionBtnEnableState(State As Boolean)
        btnSelFirst.Enabled = State
        btnSelPrev.Enabled = State
        btnSelNext.Enabled = State
        btnSelLast.Enabled = State
        btnSelAll.Enabled = State
        btnSelEven.Enabled = State
        btnSelOdd.Enabled = State
        tsbFullOpen.Enabled = State
        btnSelXY.Enabled = State
    End Sub


    ''' <summary>
    ''' The filter methods return the new post-selection, which is loaded into the grid here and in
    ''' the odd, even, wing and invert handlers below.
    ''' </summary>
    Private Sub btnSelAll_Click(sender As Object, e As EventArgs) Handles btnSelAll.Click
        currentIndexPreSel = 0
        Dim NewSelection As List(Of V3D.TSubFixture) = SelManager.SetPostFilter_Reset()
        Call Event_PostSelectionChanged(NewSelection)
    End Sub

    Private Sub btnSelFirst_Click(sender As Object, e As EventArgs) Handles btnSelFirst.Click

        ' The cursor is 1-based, so the element read below is at list index 0; with an empty
        ' pre-selection nothing is selected, but the cursor still becomes 1.
        currentIndexPreSel = 1
        If SelManager.PreSelectedSubFixtures.Count >= 1 Then
            Dim NewSelection As New List(Of V3D.TSubFixture)
            NewSelection.Add(SelManager.PreSelectedSubFixtures.Values.ToList()(currentIndexPreSel - 1))
            Call Event_PostSelectionChanged(NewSelection)
            ProgrammerTools.SetPostSelectedFixtures(NewSelection)

            ProgrammerGrid1.UpdateFunctionList()
            V3D.TEvent.Raise_AfterPostSelectionChanged(Me)
        End If

    End Sub

    Private Sub btnSelPrev_Click(sender As Object, e As EventArgs) Handles btnSelPrev.Click
        ' Stepping back wraps around: with 3 pre-selected, a cursor of 1 becomes 0, then 3, and
        ' item index 2 is selected. With none, the cursor becomes 0 and the range check below
        ' skips the update.
        currentIndexPreSel -= 1
        If currentIndexPreSel < 1 Then
            currentIndexPreSel = SelManager.PreSelectedSubFixtures.Count
        End If

        If currentIndexPreSel - 1 >= 0 And currentIndexPreSel - 1 <= SelManager.PreSelectedSubFixtures.Count - 1 Then
            Dim NewSelection As New List(Of V3D.TSubFixture)
            NewSelection.Add(SelManager.PreSelectedSubFixtures.Values.ToList()(currentIndexPreSel - 1))
            Call Event_PostSelectionChanged(NewSelection)
            ProgrammerTools.SetPostSelectedFixtures(NewSelection)
            ProgrammerGrid1.UpdateFunctionList()
            V3D.TEvent.Raise_AfterPostSelectionChanged(Me)
        End If
    End Sub

    Private Sub btnSelNext_Click(sender As Object, e As EventArgs) Handles btnSelNext.Click
        ' Stepping forward wraps around: with 3 pre-selected, a cursor of 3 becomes 4, then 1,
        ' selecting item index 0. With none, the cursor resets to 1 but the range check below
        ' fails.
        currentIndexPreSel += 1
        If currentIndexPreSel > SelManager.PreSelectedSubFixtures.Count Then
            currentIndexPreSel = 1
        End If

        If currentIndexPreSel - 1 >= 0 And currentIndexPreSel - 1 <= SelManager.PreSelectedSubFixtures.Count - 1 Then
            Dim NewSelection As New List(Of V3D.TSubFixture)
            NewSelection.Add(SelManager.PreSelectedSubFixtures.Values.ToList()(currentIndexPreSel - 1))
            Call Event_PostSelectionChanged(NewSelection)
            ProgrammerTools.SetPostSelectedFixtures(NewSelection)
            ProgrammerGrid1.UpdateFunctionList()
            V3D.TEvent.Raise_AfterPostSelectionChanged(Me)
        End If
    End Sub

    Private Sub btnSelLast_Click(sender As Object, e As EventArgs) Handles btnSelLast.Click
        ' The cursor becomes the count, so with 4 pre-selected it is 4 and item index 3 is taken;
        ' a count of 0 skips the update.
        currentIndexPreSel = SelManager.PreSelectedSubFixtures.Count
        If currentIndexPreSel > 0 Then
            Dim NewSelection As New List(Of V3D.TSubFixture)
            NewSelection.Add(SelManager.PreSelectedSubFixtures.Values.ToList()(currentIndexPreSel - 1))
            Call Event_PostSelectionChanged(NewSelection)
            ProgrammerTools.SetPostSelectedFixtures(NewSelection)
            ProgrammerGrid1.UpdateFunctionList()
            V3D.TEvent.Raise_AfterPostSelectionChanged(Me)
        End If

    End Sub

    Private Sub btnSelOdd_Click(sender As Object, e As EventArgs) Handles btnSelOdd.Click
        currentIndexPreSel = 0
        Dim NewSelection As List(Of V3D.TSubFixture) = SelManager.SetPostFilter_Odd()
        Call Event_PostSelectionChanged(NewSelection)
    End Sub

    Private Sub btnSelEven_Click(sender As Object, e As EventArgs) Handles btnSelEven.Click
        currentIndexPreSel = 0
        Dim NewSelection As List(Of V3D.TSubFixture) = SelManager.SetPostFilter_Even()
        Call Event_PostSelectionChanged(NewSelection)
    End Sub

    Private Sub btnSelLeftWing_Click(sender As Object, e As EventArgs) Handles btnSelLeftWing.Click
        currentIndexPreSel = 0
        Dim NewSelection As List(Of V3D.TSubFixture) = SelManager.SetPostFilter_LeftWing()
        Call Event_PostSelectionChanged(NewSelection)
    End Sub

    Private Sub btnSelRightWing_Click(sender As Object, e As EventArgs) Handles btnSelRightWing.Click
        currentIndexPreSel = 0
        Dim NewSelection As List(Of V3D.TSubFixture) = SelManager.SetPostFilter_RightWing()
        Call Event_PostSelectionChanged(NewSelection)
    End Sub

    Private Sub btnInvertSelection_Click(sender As Object, e As EventArgs) Handles btnInvertSelection.Click
        currentIndexPreSel = 0
        Dim NewSelection As List(Of V3D.TSubFixture) = SelManager.SetPostFilter_Invert()
        Call Event_PostSelectionChanged(NewSelection)
    End Sub

    Private Sub btnSelXY_Click(sender As Object, e As EventArgs) Handles btnSelXY.Click
        ' Opens or closes the flyout that holds the on/off/start pattern inputs used by btnApply.
        If FlyoutPanel2.FlyoutPanelState.IsActive Then
            FlyoutPanel2.HideBeakForm()
        Else
            FlyoutPanel2.ShowBeakForm()

        End If

    End Sub

    ''' <summary>
    ''' Marks the window's tab with a star while set.
    ''' </summary>
    Private Property MarkTab As Boolean
        Get
            ' The star suffix in TabText is the only state of this property, so the getter reads
            ' it back from the text.
            Return TabText IsNot Nothing AndAlso TabText.EndsWith(" *")
        End Get
        Set(value As Boolean)
            ' Returning early when unchanged keeps every timer tick from rewriting TabText.
            If value = MarkTab Then Return
            TabText = If(value, Text & " *", Text)
        End Set
    End Property

    Private Sub tiCheckUpdateStatus_Tick(sender As Object, e As EventArgs) Handles tiCheckUpdateStatus.Tick
        ' Flips on each tick, so while highlighting is on the button image alternates every tick.
        DoFlash = Not DoFlash

        If ProgrammerTools.GetProgrammerChase().ContainsChannels() Then
            Me.MarkTab = True
        Else
            Me.MarkTab = False
        End If

        If ProgrammerTools.HighLightEnabled Then

            If DoFlash Then
                btnHighLight.Image = image_hightLight
            Else
                btnHighLight.Image = image_hightLightchecket
            End If
        Else
            btnHighLight.Image = image_hightLight
        End If


    End Sub

    Private Sub SelectBtn(sender As Object, e As EventArgs)
        ' The cast throws if the sender is not a Label.
        CType(sender, Label).ForeColor = System.Drawing.SystemColors.Highlight
    End Sub

    Private Sub UnselectBtn(sender As Object, e As EventArgs)
        CType(sender, Label).ForeColor = System.Drawing.SystemColors.ControlText
    End Sub

    Private Sub FixPageIcons()
        ' Clears the image of every page in TabPane1; it is called after a click release.
        For Each pageR As DevExpress.XtraBars.Navigation.TabNavigationPage In Me.TabPane1.Pages
            pageR.Image = Nothing
        Next

    End Sub

    Private Sub SetProgrammerToCombineViewMode()
        ProgrammerGrid1.ProgrammerViewMode = ProgrammerGrid.ProgrammerViewModes.ViewCombineModules
        ' Calling the menu handler with the menu item as sender makes btnModeSwitch take that
        ' item's image and re-runs the selection update in combine mode.
        Call CombineModeToolStripMenuItem_Click(CombineModeToolStripMenuItem, Nothing)
    End Sub
    Private Sub SingleModeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SingleModeToolStripMenuItem.Click
        ' sender.image is late-bound, so a sender without an image member fails at run time.
        btnModeSwitch.Image = sender.image
        ProgrammerGrid1.ProgrammerViewMode = ProgrammerGrid.ProgrammerViewModes.ViewSingleFixtures
        Call Event_AfterSelectionChange(Me)
    End Sub

    Private Sub CombineModeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CombineModeToolStripMenuItem.Click
        btnModeSwitch.Image = sender.image
        ProgrammerGrid1.ProgrammerViewMode = ProgrammerGrid.ProgrammerViewModes.ViewCombineModules
        Call Event_AfterSelectionChange(Me)
    End Sub

    Private Sub TypeModeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TypeModeToolStripMenuItem.Click
        btnModeSwitch.Image = sender.image
        ProgrammerGrid1.ProgrammerViewMode = ProgrammerGrid.ProgrammerViewModes.ViewByFixtureTypes
        Call Event_AfterSelectionChange(Me)
    End Sub

    ''' <summary>
    ''' Synchronizes on mouse press instead of click, so effects restart the moment the button goes
    ''' down.
    ''' </summary>
    Private Sub btnSync_MouseDown(sender As Object, e As MouseEventArgs) Handles btnSync.MouseDown
        ProgrammerTools.SynchronizeProgrammerEffects()
    End Sub

    Private Sub btnPauseFX_Click(sender As Object, e As EventArgs) Handles btnPauseFX.Click
        ' The checked state is toggled by hand and then sent to ProgrammerTools as the pause flag.
        btnPauseFX.Checked = Not btnPauseFX.Checked
        ProgrammerTools.PauseProgrammerEffects(btnPauseFX.Checked)
    End Sub

    Private Sub btnArrangeByPosition_Click(sender As Object, e As EventArgs) Handles btnArrangeByPosition.Click
        Core.GUIActionControl.ShowFixtureSelectionTool()
    End Sub

    Private Sub btnApply_Click(sender As Object, e As EventArgs) Handles btnApply.Click
        FlyoutPanel2.HideBeakForm()
        Dim SelectOnCount As Integer = CInt(ilSelectOn.Value)
        Dim SelectOffCount As Integer = CInt(ilSelectOff.Value)
        ' The start field counts from 1, so subtracting 1 gives a 0-based index; a start beyond
        ' the count means the loop does not run and the selection is empty.
        Dim StartIndex As Integer = CInt(ilStartBy.Value - 1)
        Dim NewSelection As New List(Of V3D.TSubFixture)
        Dim CounterOn As Integer = 0
        Dim CounterOff As Integer = 0
        Dim DoSelect As Boolean = True
        ' Walks the pre-selection from the start index, taking runs of SelectOnCount items and
        ' skipping runs of SelectOffCount. For example, with on 2, off 1, start 1 and six items,
        ' indices 0, 1, 3 and 4 are taken. An on count of 0 never matches after the increment, so
        ' every item from the start on is taken.
        For i As Integer = StartIndex To SelManager.PreSelectedSubFixtures.Count - 1
            If DoSelect Then
                NewSelection.Add(SelManager.PreSelectedSubFixtures.Values.ElementAtOrDefault(i))
                CounterOn += 1
                If CounterOn = SelectOnCount Then
                    CounterOn = 0
                    DoSelect = False
                End If
            Else
                CounterOff += 1
                If CounterOff = SelectOffCount Then
                    CounterOff = 0
                    DoSelect = True
                End If
            End If
        Next
        ' Unlike the filter buttons, this also passes the pattern to ProgrammerTools, so the
        ' programmer follows the new post-selection.
        Call Event_PostSelectionChanged(NewSelection)
        ProgrammerTools.SetPostSelectedFixtures(NewSelection)
        ProgrammerGrid1.UpdateFunctionList()
    End Sub


End Class
