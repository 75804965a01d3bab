' Panel that edits a wave effect for a group of DMX sources in the project's programmer chase and
' previews it in WaveView. UpdateValue loads the sources, fills the faders from the first source's
' programmer values and builds per-source amplitude and cut ranges. Edits flow back through
' Update_Current_FX_Controls_To_Programmer and Update_AmpMinMax, which turn fader values into
' TFadeCommand lists for Programmer_FadeTo. Count, width and cut are set only on the effect object
' shown in WaveView, which is the object a STATE command carries. The project tools come from the
' AfterLoadProject event, so that event must fire before sources are loaded.
Imports V3D

Public Class ctrFXWaveTool_R2

    ''' <summary>
    ''' Sources being edited. The first one supplies the values shown in the single-value faders.
    ''' UpdateValue refills this list and ClearControls empties it.
    ''' </summary>
    Private list_Sources As New List(Of TSource_DMX)
    ''' <summary>
    ''' Put on the parent tab by Update_RestButton once a fade was sent, as a mark that this panel
    ''' changed programmer values.
    ''' </summary>
    Private Marker16 As Image = My.Resources.Marker16

    ''' <summary>
    ''' These three stay Nothing until InitProject runs. Anything reaching GetProgrammerChase,
    ''' Programmer_FadeTo or WaitOneLoop before then fails on a null reference.
    ''' </summary>
    Private pProjectProgrammerTools As TProgrammerTools
    Private pChaseManager As TChaseManager
    Private pFadeMath As TFadeMath

    ''' <summary>
    ''' Prompt text shown by btnSaveSettings when asking for the name of the saved effect.
    ''' </summary>
    <LocalizedField>
    Private Const Insert_effect_name As String = "Insert new Effect name"

    ''' <summary>
    ''' Paste stays disabled until btnCopy_Click enables it. ClearControls leaves the panel empty
    ''' and disabled until UpdateValue supplies sources.
    ''' </summary>
    Sub New()
        InitializeComponent()
        ToolStrip1.ImageScalingSize = New Size(16, 16)
        DoubleBuffered = True
        Translator.TranslateControl(Me)
        AddHandler TEvent.UpdateProgrammerPages, AddressOf Me.Event_UpdateProgrammerPages
        AddHandler TEvent.AfterClickRelease, AddressOf Me.TEvent_AfterClickRelease
        AddHandler TEvent.PanoramaChanged, AddressOf Me.TEvent_PanoramaChanged
        AddHandler TEvent.AfterLoadProject, AddressOf Me.InitProject
        btnPaste.Enabled = False
        ClearControls()
    End Sub

    ''' <summary>
    ''' Runs on AfterLoadProject and replaces the cached tools, so later calls work on the newly
    ''' loaded project.
    ''' </summary>
    Private Sub InitProject(project As TProject)
        pProjectProgrammerTools = project.ProgrammerTools
        pChaseManager = project.ChaseManager
        pFadeMath = project.FadeMath
    End Sub

    Private Sub Event_UpdateProgrammerPages(sender As Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' A panorama change alters the PHASE_PANORAMA value derived from the phase, so the phase is
    ''' sent again to recompute it for each source.
    ''' </summary>
    Private Sub TEvent_PanoramaChanged(sender As Object)
        Update_Current_FX_Controls_To_Programmer(TChaseChannel.FADE_VALUE_TYPES.PHASE)
    End Sub

    Private Sub TEvent_AfterClickRelease()
    End Sub

    ''' <summary>
    ''' Order matters. The feature combo is filled first because Update_AmpMin_Max selects from its
    ''' items. The fader values are then read from the programmer, and the preview is drawn last.
    ''' </summary>
    Public Sub UpdateValue(Sources As List(Of TSource_DMX))
        ClearControls()
        list_Sources.AddRange(Sources.ToArray)
        Update_Source_Controls()
        Update_Current_FX_Controls()
        Update_Waveview()
    End Sub

    ''' <summary>
    ''' Clearing WaveView.Effect and disabling the layout means the fader handlers cannot write to
    ''' an effect while no sources are loaded.
    ''' </summary>
    Private Sub ClearControls()
        list_Sources.Clear()
        WaveView.Effect = Nothing
        TableLayoutPanel1.Enabled = False
        Update_MinMax_Label()
        Update_Waveview()
    End Sub

    ''' <summary>
    ''' Sets fader defaults only. Nothing reaches the programmer until Update_GUI sends the values.
    ''' </summary>
    Private Sub InitDefault()
        pfPhase.Value = 0.0
        nudCountEffect.Value = 1.0
        For Each item In pfCutMinMax.Values
            item.valueNewMin = 0.0
            item.valueNewMax = 1.0
        Next
        pfOffset.Value = 0.0
        pfSpeed.Value = 0.05
        pfPhase.Value = 1.0
        pfWidth.Value = 1.0
        ilSpeedRate.Value = 1.0
    End Sub

    ''' <summary>
    ''' Builds one amplitude fader item per source from its programmer low/high raw values,
    ''' expressed in the units of a feature that covers that range. The last matched feature chooses
    ''' the combo entry.
    ''' </summary>
    Private Sub Update_AmpMin_Max()
        Dim pchanChase As TChase = pProjectProgrammerTools.GetProgrammerChase()
        pfMinMax.Values.Clear()
        Dim t_Feature As TBaseFeature = Nothing
        For Each source In list_Sources
            Dim minProgr As Single = pchanChase.GetProgrammerValue(source).ChannelValue.GetLow
            Dim maxProgr As Single = pchanChase.GetProgrammerValue(source).ChannelValue.GetHi
            ' A flat value gets a visible band. For example, low = high = 0.5 becomes 0.4..0.6,
            ' and low = high = 0 becomes -0.1..0.1, which the clamps below turn into 0..0.1.
            If minProgr = maxProgr Then
                minProgr -= 0.1F
                maxProgr += 0.1
            End If
            If minProgr < 0 Then minProgr = 0
            If minProgr > 1 Then minProgr = 1
            If maxProgr < 0 Then maxProgr = 0
            If maxProgr > 1 Then maxProgr = 1
            Dim feature As TBaseFeature
            ' Features are searched from last to first. The first one whose
            ' Minimum_Value..Maximum_Value encloses the clamped range is used.
            For i = source.VisibleFeatures.Count - 1 To 0 Step -1
                feature = source.VisibleFeatures(i)
                Dim feat_min = feature.Minimum_Value
                Dim feat_max = feature.Maximum_Value
                If feat_min <= minProgr And feat_max >= maxProgr Then
                    GoTo Insert_This
                End If
            Next
            ' Reached only when no feature covers the range; that source gets no amplitude item.
            Continue For
Insert_This:
            ' t_Feature keeps the feature of the last source that matched. Only that feature
            ' decides the combo selection below.
            t_Feature = feature
            Dim min = feature.Conv_RAW_To_FeatureValue(minProgr)
            Dim max = feature.Conv_RAW_To_FeatureValue(maxProgr)
            pfMinMax.Values.Add(New DControls.ProgressFaderDoubleFeature.ProgressFaderValueItem(min, max, source))
        Next
        pfMinMax.Invalidate()
        ' A non-Nothing Tag makes cmbFeature_SelectedIndexChanged skip Update_AmpMinMax, so
        ' selecting here does not push values back to the programmer.
        cmbFeature.Tag = "X"
        If t_Feature IsNot Nothing Then
            For Each tFeature In cmbFeature.Items
                If tFeature.GetType.Name = t_Feature.GetType.Name Then
                    cmbFeature.SelectedItem = tFeature
                    Exit For
                End If
            Next
        Else
            If cmbFeature.Items.Count > 0 Then cmbFeature.SelectedIndex = 0
        End If
        cmbFeature.Tag = Nothing
    End Sub

    ''' <summary>
    ''' Copies each source's CutLeft/CutRight from its programmer effect into a cut fader item
    ''' tagged with that source.
    ''' </summary>
    Private Sub Update_Cut_MinMax()
        pfCutMinMax.Values.Clear()
        Dim pchanChase As TChase = pProjectProgrammerTools.GetProgrammerChase()
        For Each source In list_Sources
            Dim cut_left = pchanChase.GetProgrammerValue(source).ChannelValue.Effect.CutLeft
            Dim cut_right = pchanChase.GetProgrammerValue(source).ChannelValue.Effect.CutRight
            pfCutMinMax.Values.Add(New DControls.ProgressFaderDoubleFeature.ProgressFaderValueItem(cut_left, cut_right, source))
        Next
        pfCutMinMax.Invalidate()
    End Sub

    Private Sub Update_Source_Controls()
        ' Guard Tag as in Update_AmpMin_Max. The combo lists only the first source's visible
        ' features, and Update_AmpMinMax applies the selection to every source.
        cmbFeature.Tag = "X"
        cmbFeature.Items.Clear()
        If list_Sources.Count > 0 Then
            For Each feature In list_Sources(0).VisibleFeatures
                cmbFeature.Items.Add(feature)
            Next
        End If
        If cmbFeature.Items.Count > 0 Then cmbFeature.SelectedIndex = 0
        cmbFeature.Tag = Nothing
    End Sub

    ''' <summary>
    ''' Reads the shown values from the first source only. Other sources contribute only through the
    ''' per-source amplitude and cut items.
    ''' </summary>
    Private Sub Update_Current_FX_Controls()

        Dim txsource As TSource_DMX = Nothing
        If list_Sources.Count > 0 Then txsource = list_Sources.First

        Dim pchanChase As TChase = pProjectProgrammerTools.GetProgrammerChase()

        If txsource IsNot Nothing Then
            ' The panel is enabled only when the first source's programmer effect is a TFXWave.
            ' Any other effect type leaves it disabled and the faders unchanged.
            Dim pWaveEffect = TryCast(pchanChase.GetEffect(txsource), TFXWave)
            If pWaveEffect IsNot Nothing Then
                WaveView.Effect = pWaveEffect
                TableLayoutPanel1.Enabled = True
                nudCountEffect.Value = pchanChase.GetProgrammerValue(txsource).ChannelValue.Effect.EffectCount
                pfPhase.Value = pchanChase.GetProgrammerValue(txsource).ChannelValue.Phase
                pfOffset.Value = pchanChase.GetProgrammerValue(txsource).ChannelValue.Offset
                pfSpeed.Value = pchanChase.GetProgrammerValue(txsource).ChannelValue.Speed
                ilSpeedRate.Value = pchanChase.GetProgrammerValue(txsource).ChannelValue.Rate
                pfWidth.Value = pchanChase.GetProgrammerValue(txsource).ChannelValue.Effect.Width
                Update_AmpMin_Max()
                Update_Cut_MinMax()
                Update_Waveview()
                Update_MinMax_Label()
            Else
                TableLayoutPanel1.Enabled = False
            End If
        Else
            TableLayoutPanel1.Enabled = False
            ' With no sources, the combo selection is cleared under the Tag guard so no amplitude
            ' fade is sent.
            cmbFeature.Tag = "X"
            cmbFeature.SelectedItem = Nothing
            cmbFeature.Tag = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Int rounds down, so a fader value of 0.456 shows as 45. Phase and offset use a factor of
    ''' 360, so 0.25 shows 90; width uses 100 and speed uses 200, so 0.05 shows 10.
    ''' </summary>
    Private Sub Update_MinMax_Label()
        Dim il As Integer = Int(pfMinMax.DisplayLeftValue * 100)
        Dim ir As Integer = Int(pfMinMax.DisplayRightValue * 100)
        lblMinMax.Text = il & "..." & ir
        ilPhase.Value = Int(pfPhase.Value * 360)
        ilOffset.Value = Int(pfOffset.Value * 360)
        Dim cl As Integer = Int(pfCutMinMax.DisplayLeftValue * 100)
        Dim cr As Integer = Int(pfCutMinMax.DisplayRightValue * 100)
        lblCutLR.Text = cl & "..." & cr
        ilWidth.Value = Int(pfWidth.Value * 100)
        ilSpeed.Value = Int(pfSpeed.Value * 200)
    End Sub

    ''' <summary>
    ''' Copies the current fader state into WaveView and redraws. It is called after every edit so
    ''' the preview follows the controls.
    ''' </summary>
    Private Sub Update_Waveview()
        WaveView.Min = pfMinMax.DisplayLeftValue
        WaveView.Max = pfMinMax.DisplayRightValue
        WaveView.CutLeft = pfCutMinMax.DisplayLeftValue
        WaveView.CutRight = pfCutMinMax.DisplayRightValue
        WaveView.Offset = pfOffset.Value
        WaveView.Count = nudCountEffect.Value
        WaveView.UpdateGraphic()
    End Sub

    ''' <summary>
    ''' Lets the user choose one of the project's saved effect types; only TFXWave entries are
    ''' offered.
    ''' </summary>
    Private Sub BtnOpenSettings_Click(sender As Object, ByVal e As System.EventArgs) Handles btnOpenSettings.Click

        Dim list_effects As New List(Of TFXBase)
        For Each effect In Core.Session.Project.AllEffectTypes
            If TypeOf effect Is TFXWave Then
                list_effects.Add(effect)
            End If
        Next
        Dim frm As New frmChooseEffect
        Dim cpy As TFXWave = frm.ShowDialog(ParentForm, list_effects)
        If cpy IsNot Nothing Then
            ' The chosen effect is cloned, so later edits here do not change the saved type in
            ' AllEffectTypes.
            Dim newEffect As TFXBase = cpy.Clone(True)
            Update_AmpMin_Max()
            ' Defaults are loaded only when no effect was shown. Otherwise the current fader
            ' values are kept and applied to the new effect by Update_GUI.
            If WaveView.Effect Is Nothing Then
                WaveView.Effect = newEffect
                InitDefault()
            Else
                WaveView.Effect = newEffect
            End If
            If WaveView.Effect IsNot Nothing Then
                TableLayoutPanel1.Enabled = True

            End If
            Update_GUI()
        End If
    End Sub

    ''' <summary>
    ''' Saves a clone of the shown effect under a user-given name as a new project effect type.
    ''' </summary>
    Private Sub btnSaveSettings_Click(sender As Object, ByVal e As System.EventArgs) Handles btnSaveSettings.Click

        If Not WaveView.Effect Is Nothing Then
            Dim newEffect As TFXBase = WaveView.Effect.Clone(True)
            Dim newname = ShowInputBox(Insert_effect_name, "", "", False)
            ' An empty answer cancels the save.
            If newname <> "" Then
                newEffect.Name = newname
                Core.Session.Project.AllEffectTypes.Add(newEffect)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Replaces the shown effect with a new default TFXWave, sends it as STATE, then opens the
    ''' editor on it.
    ''' </summary>
    Private Sub btnClearSettings_Click(sender As Object, ByVal e As System.EventArgs) Handles btnClearSettings.Click
        Dim wEffect As New TFXWave
        wEffect.InitDefault()
        wEffect.UpdateEffect()
        WaveView.Effect = wEffect
        pFadeMath.WaitOneLoop()
        WaveView.Invalidate()
        Update_Current_FX_Controls_To_Programmer(TChaseChannel.FADE_VALUE_TYPES.STATE)
        ' The FADE_IN and FADE_OUT calls match no case in the per-source overload, so they add no
        ' commands. They still run the redraw and the page refresh.
        Update_Current_FX_Controls_To_Programmer(TChaseChannel.FADE_VALUE_TYPES.FADE_IN)
        Update_Current_FX_Controls_To_Programmer(TChaseChannel.FADE_VALUE_TYPES.FADE_OUT)

        TEvent.Raise_UpdateProgrammerValues(Nothing)
        ' Opens the wave editor directly on the new effect before the fader defaults are applied.
        btnFXEdit_Click(btnFXEdit, Nothing)

        InitDefault()
        If WaveView.Effect IsNot Nothing Then
            TableLayoutPanel1.Enabled = True
        End If
        Update_GUI()
    End Sub

    ''' <summary>
    ''' Opens the wave editor on the shown effect object itself. The preview is redrawn after
    ''' WaitOneLoop returns.
    ''' </summary>
    Private Sub btnFXEdit_Click(sender As Object, ByVal e As System.EventArgs) Handles btnFXEdit.Click
        Dim fxWave As TFXWave = WaveView.Effect
        If fxWave IsNot Nothing Then
            Dim sfrm As New frmWaveGenerator2
            sfrm.ShowDialog(ParentForm, Core.Session.Project, fxWave)
            pFadeMath.WaitOneLoop()
            WaveView.Invalidate()
        End If
    End Sub

    Private Sub cmbFeature_SelectedIndexChanged(sender As Object, ByVal e As System.EventArgs) Handles cmbFeature.SelectedIndexChanged
        ' Acts only on user selections. Code that changes the selection sets Tag first.
        If cmbFeature.Tag Is Nothing Then
            Update_AmpMinMax()
        End If
    End Sub

    ''' <summary>
    ''' The count goes only onto the shown effect (QUANTITY case); no fade command is sent.
    ''' </summary>
    Private Sub nudCountEffect_AfterChangeValue(sender As Object) Handles nudCountEffect.AfterChangeValue
        Update_Current_FX_Controls_To_Programmer(TChaseChannel.FADE_VALUE_TYPES.QUANTITY)
    End Sub

    ''' <summary>
    ''' Dragging the amplitude fader sends new FEATURE_VALUE/FEATURE_RANGE commands for every source
    ''' item.
    ''' </summary>
    Private Sub pfMinMax_Scroll(sender As Object, Items As List(Of DControls.ProgressFaderDoubleFeature.ProgressFaderValueItem)) Handles pfMinMax.Scroll
        Update_AmpMinMax()
        Update_MinMax_Label()
    End Sub

    ''' <summary>
    ''' Accepts text such as "20...80": 20 → 0.2 and 80 → 0.8, each bounded with Util.MinMax(…, 0,
    ''' 100) before dividing. Input without exactly one "..." is ignored, and Val reads non-numeric
    ''' text as 0.
    ''' </summary>
    Private Sub lblMinMax_DoubleClick(sender As Object, ByVal e As System.EventArgs) Handles lblMinMax.DoubleClick
        Dim result As String = ShowInputBox("Insert Amplitude values. {min ... max}", "", lblMinMax.Text, False)
        If result <> "" Then
            Dim separator() As String = Split(result, "...")
            If separator.Length = 2 Then
                Dim minvalue As Integer = Val(separator(0))
                Dim maxvalue As Integer = Val(separator(1))
                Util.MinMax(minvalue, 0, 100)
                Util.MinMax(maxvalue, 0, 100)
                pfMinMax.OverwriteMinValue(minvalue / 100)
                pfMinMax.OverwriteMaxValue(maxvalue / 100)
                Update_AmpMinMax()
                Update_MinMax_Label()
                pfMinMax.Invalidate()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the cut range onto the shown effect; WaveView.Effect must not be Nothing here. No
    ''' programmer command is sent.
    ''' </summary>
    Private Sub pfCutMinMax_Scroll(sender As Object, Items As List(Of DControls.ProgressFaderDoubleFeature.ProgressFaderValueItem)) Handles pfCutMinMax.Scroll

        Dim list_Fades As New List(Of TFadeCommand)

        WaveView.Effect.CutLeft = pfCutMinMax.DisplayLeftValue
        WaveView.Effect.CutRight = pfCutMinMax.DisplayRightValue

        Update_Waveview()
        Update_MinMax_Label()
    End Sub


    Private Sub lblCutLR_DoubleClick(sender As Object, ByVal e As System.EventArgs) Handles lblCutLR.DoubleClick
        Dim result As String = ShowInputBox("Insert Cut values. {min ... max}", "", lblCutLR.Text, False)
        If result <> "" Then
            Dim separator() As String = Split(result, "...")
            If separator.Length = 2 Then
                Dim minvalue As Integer = Val(separator(0))
                Dim maxvalue As Integer = Val(separator(1))
                Util.MinMax(minvalue, 0, 100)
                Util.MinMax(maxvalue, 0, 100)
                pfCutMinMax.OverwriteMinValue(minvalue / 100)
                pfCutMinMax.OverwriteMaxValue(maxvalue / 100)
                ' Set on the effect as well as on the fader, because the fader overwrite alone
                ' does not reach the effect.
                WaveView.Effect.CutLeft = minvalue / 100
                WaveView.Effect.CutRight = maxvalue / 100
                Update_Waveview()
                Update_MinMax_Label()
                pfCutMinMax.Invalidate()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each fader handler sends its own value type, then refreshes the numeric boxes in
    ''' Update_MinMax_Label.
    ''' </summary>
    Private Sub pfPhase_OnFaderChange(sender As Object, bool_SendValue As Boolean, e As System.Windows.Forms.MouseEventArgs) Handles pfPhase.OnFaderChange
        Update_Current_FX_Controls_To_Programmer(TChaseChannel.FADE_VALUE_TYPES.PHASE)
        Update_MinMax_Label()
    End Sub

    ''' <summary>
    ''' The numeric boxes use the same scale as Update_MinMax_Label, so 90 → 0.25. The value is
    ''' converted back before it is sent.
    ''' </summary>
    Private Sub ilPhase_AfterChangeValue(sender As Object) Handles ilPhase.AfterChangeValue
        pfPhase.Value = ilPhase.Value / 360
        Update_Current_FX_Controls_To_Programmer(TChaseChannel.FADE_VALUE_TYPES.PHASE)
    End Sub

    Private Sub pfOffset_OnFaderChange(sender As Object, bool_SendValue As Boolean, e As System.Windows.Forms.MouseEventArgs) Handles pfOffset.OnFaderChange
        Update_Current_FX_Controls_To_Programmer(TChaseChannel.FADE_VALUE_TYPES.OFFSET)
        Update_MinMax_Label()
    End Sub

    Private Sub ilOffset_AfterChangeValue(sender As Object) Handles ilOffset.AfterChangeValue
        pfOffset.Value = ilOffset.Value / 360
        Update_Current_FX_Controls_To_Programmer(TChaseChannel.FADE_VALUE_TYPES.OFFSET)
    End Sub

    Private Sub pfSpeed_OnFaderChange(sender As Object, bool_SendValue As Boolean, e As System.Windows.Forms.MouseEventArgs) Handles pfSpeed.OnFaderChange
        Update_Current_FX_Controls_To_Programmer(TChaseChannel.FADE_VALUE_TYPES.SPEED)
        Update_MinMax_Label()
    End Sub

    Private Sub ilSpeed_AfterChangeValue(sender As Object) Handles ilSpeed.AfterChangeValue
        ' Speed is scaled by 200, so a box value of 10 gives 0.05.
        pfSpeed.Value = ilSpeed.Value / 200
        Update_Current_FX_Controls_To_Programmer(TChaseChannel.FADE_VALUE_TYPES.SPEED)
    End Sub

    Private Sub pfWidth_OnFaderChange(sender As Object, bool_SendValue As Boolean, e As System.Windows.Forms.MouseEventArgs) Handles pfWidth.OnFaderChange
        Update_Current_FX_Controls_To_Programmer(TChaseChannel.FADE_VALUE_TYPES.WIDTH)
        Update_MinMax_Label()
    End Sub

    Private Sub ilWidth_AfterChangeValue(sender As Object) Handles ilWidth.AfterChangeValue
        pfWidth.Value = ilWidth.Value / 100
        Update_Current_FX_Controls_To_Programmer(TChaseChannel.FADE_VALUE_TYPES.WIDTH)
    End Sub

    ''' <summary>
    ''' The rate box value is sent unscaled as SPEED_TYPE.
    ''' </summary>
    Private Sub ilSpeedRate_AfterChangeValue(sender As Object) Handles ilSpeedRate.AfterChangeValue
        Update_Current_FX_Controls_To_Programmer(TChaseChannel.FADE_VALUE_TYPES.SPEED_TYPE)
    End Sub

    ''' <summary>
    ''' Dispatches by value type. Four types change only the local effect and redraw. All other
    ''' types produce per-source commands through the overload below and send them in one
    ''' Programmer_FadeTo call.
    ''' </summary>
    Private Sub Update_Current_FX_Controls_To_Programmer(fade_TYPE As TChaseChannel.FADE_VALUE_TYPES)
        ' QUANTITY, CUT_LEFT, CUT_RIGHT and WIDTH return early. They never reach
        ' Programmer_FadeTo, the page refresh or the tab marker.
        If fade_TYPE = TChaseChannel.FADE_VALUE_TYPES.QUANTITY Then
            WaveView.Effect.EffectCount = nudCountEffect.Value
            Update_Waveview()
            Exit Sub
        End If
        If fade_TYPE = TChaseChannel.FADE_VALUE_TYPES.CUT_LEFT Then
            Update_Waveview()
            Exit Sub
        End If
        If fade_TYPE = TChaseChannel.FADE_VALUE_TYPES.CUT_RIGHT Then
            Update_Waveview()
            Exit Sub
        End If
        If fade_TYPE = TChaseChannel.FADE_VALUE_TYPES.WIDTH Then
            WaveView.Effect.Width = pfWidth.Value
            Update_Waveview()
            Exit Sub
        End If

        ' tFeature is passed on, but the overload below does not use it.
        Dim tFeature As TBaseFeature = cmbFeature.SelectedItem
        Dim list_fade As New List(Of TFadeCommand)
        For Each source In list_Sources
            Dim saveValue As Boolean = True
            ' Phase is sent only for sources already present in the programmer chase. This also
            ' covers the PanoramaChanged resend.
            If fade_TYPE = TChaseChannel.FADE_VALUE_TYPES.PHASE Then
                If pProjectProgrammerTools.GetProgrammerChase.ContainsChannel(source) = False Then saveValue = False
            End If
            If saveValue Then
                Update_Current_FX_Controls_To_Programmer(list_fade, tFeature, source, fade_TYPE)
            End If
        Next
        ' An empty list skips the fade and the tab marker. The preview redraw and the page refresh
        ' still run.
        If list_fade.Count > 0 Then pProjectProgrammerTools.Programmer_FadeTo(list_fade)
        Update_Waveview()
        TEvent.Raise_RefreshProgrammerPage(Me)
        If list_fade.Count > 0 Then Update_RestButton(True)
    End Sub

    ''' <summary>
    ''' Adds the commands for one source. STATE sends the whole shown effect; SPEED, SPEED_TYPE,
    ''' OFFSET and PHASE each send one fader value. Any other type adds nothing.
    ''' </summary>
    Private Sub Update_Current_FX_Controls_To_Programmer(list_fade As List(Of TFadeCommand), tFeature As TBaseFeature, source As TSource_DMX, fade_TYPE As TChaseChannel.FADE_VALUE_TYPES)
        If fade_TYPE = TChaseChannel.FADE_VALUE_TYPES.STATE Then
            list_fade.Add(New TFadeCommand(source, WaveView.Effect, 0, 0, True))
        End If
        If fade_TYPE = TChaseChannel.FADE_VALUE_TYPES.SPEED Then
            list_fade.Add(New TFadeCommand(source, TChaseChannel.FADE_VALUE_TYPES.SPEED, pfSpeed.Value, 0, 0, True))
        End If
        If fade_TYPE = TChaseChannel.FADE_VALUE_TYPES.SPEED_TYPE Then
            list_fade.Add(New TFadeCommand(source, TChaseChannel.FADE_VALUE_TYPES.SPEED_TYPE, ilSpeedRate.Value, 0, 0, True))
        End If
        If fade_TYPE = TChaseChannel.FADE_VALUE_TYPES.OFFSET Then
            list_fade.Add(New TFadeCommand(source, TChaseChannel.FADE_VALUE_TYPES.OFFSET, pfOffset.Value, 0, 0, True))
        End If
        If fade_TYPE = TChaseChannel.FADE_VALUE_TYPES.PHASE Then
            list_fade.Add(New TFadeCommand(source, TChaseChannel.FADE_VALUE_TYPES.PHASE, pfPhase.Value, 0, 0, True))
            ' The phase is also sent scaled by the fixture's panorama: phase 0.5 with Panorama 2
            ' gives 1.
            Dim pan = pfPhase.Value * source.SubFixture.Panorama
            list_fade.Add(New TFadeCommand(source, TChaseChannel.FADE_VALUE_TYPES.PHASE_PANORAMA, pan, 0, 0, True))
        End If
    End Sub

    ''' <summary>
    ''' Turns a raw low/high pair into a centre and a width. For example, 0.2..0.6 gives
    ''' FEATURE_VALUE 0.4 and FEATURE_RANGE 0.4. A Nothing source yields an empty list.
    ''' </summary>
    Private Function Update_AmpMinMax_Value(source As TSource_DMX, FeatureCut_Low As Single, FeatureCut_High As Single) As List(Of TFadeCommand)
        Dim list_fade As New List(Of TFadeCommand)
        Dim cutLeft As Single = FeatureCut_Low
        Dim cutRight As Single = FeatureCut_High
        Dim val As Single = (cutRight - cutLeft) / 2 + cutLeft
        Dim rang As Single = cutRight - cutLeft
        If source IsNot Nothing Then
            list_fade.Add(New TFadeCommand(source, TChaseChannel.FADE_VALUE_TYPES.FEATURE_VALUE, val, 0, 0, True))
            list_fade.Add(New TFadeCommand(source, TChaseChannel.FADE_VALUE_TYPES.FEATURE_RANGE, rang, 0, 0, True))
        End If
        Return list_fade
    End Function

    ''' <summary>
    ''' Assumes the grandparent control is a TabNavigationPage. The marker is set only while the tab
    ''' has no image, so an existing image is never replaced or removed.
    ''' </summary>
    Private Sub Update_RestButton(fxButton As Boolean)
        If Me.Parent IsNot Nothing Then
            Dim tabPage As DevExpress.XtraBars.Navigation.TabNavigationPage = Me.Parent.Parent
            tabPage.ItemShowMode = DevExpress.XtraBars.Navigation.ItemShowMode.ImageAndText
            If tabPage.Image Is Nothing Then
                If fxButton Then
                    tabPage.Image = Marker16
                    tabPage.Refresh()
                Else
                    tabPage.Image = Nothing
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The reverse of Update_AmpMin_Max: fader items in feature units are converted back to raw
    ''' values through the selected combo feature, then sent per source as centre/range commands.
    ''' </summary>
    Private Sub Update_AmpMinMax()
        Dim list_fade As New List(Of TFadeCommand)
        Dim tFeature As TBaseFeature = cmbFeature.SelectedItem
        For Each item As DControls.ProgressFaderDoubleFeature.ProgressFaderValueItem In pfMinMax.Values
            ' Each fader item carries its source in Tag, as set when Update_AmpMin_Max or Paste
            ' created it.
            Dim source As TSource_DMX = item.Tag
            Dim low As Single = item.valueNewMin
            Dim hi As Single = item.valueNewMax
            If tFeature IsNot Nothing Then
                low = tFeature.Conv_FeatureValue_To_RAW(low)
                hi = tFeature.Conv_FeatureValue_To_RAW(hi)
                ' A conversion outside 0..1 falls back to 0.5 and fires a debug assertion, so the
                ' programmer never receives an out-of-range raw value.
                If low < 0 Or low > 1 Then low = 0.5 : Debug.Assert(False)
                If hi < 0 Or hi > 1 Then hi = 0.5 : Debug.Assert(False)
            End If
            list_fade.AddRange(Update_AmpMinMax_Value(source, low, hi))
        Next
        If list_fade.Count > 0 Then
            pProjectProgrammerTools.Programmer_FadeTo(list_fade)
        End If
        Update_Waveview()
    End Sub

    ''' <summary>
    ''' Pushes every setting to the programmer. STATE is sent first so the effect is present before
    ''' its parameters, then the shown values are read back and the page refreshed. The preview
    ''' redraw always runs, even when there are no sources.
    ''' </summary>
    Private Sub Update_GUI()
        Update_Waveview()
        If list_Sources.Count = 0 Then Exit Sub
        Update_Current_FX_Controls_To_Programmer(TChaseChannel.FADE_VALUE_TYPES.STATE)
        Update_AmpMinMax()
        Update_Current_FX_Controls_To_Programmer(TChaseChannel.FADE_VALUE_TYPES.QUANTITY)
        Update_Current_FX_Controls_To_Programmer(TChaseChannel.FADE_VALUE_TYPES.OFFSET)
        Update_Current_FX_Controls_To_Programmer(TChaseChannel.FADE_VALUE_TYPES.PHASE)
        Update_Current_FX_Controls_To_Programmer(TChaseChannel.FADE_VALUE_TYPES.SPEED)
        Update_Current_FX_Controls_To_Programmer(TChaseChannel.FADE_VALUE_TYPES.SPEED_TYPE)
        ' The redraw and the read-back in Update_Current_FX_Controls come after
        ' pFadeMath.WaitOneLoop returns, so they see the values just sent.
        pFadeMath.WaitOneLoop()
        WaveView.Invalidate()
        Update_Current_FX_Controls()
        TEvent.Raise_RefreshProgrammerPage(Nothing)
    End Sub

    ''' <summary>
    ''' Copies the shown values, not each source's own amplitude or cut values. Paste later applies
    ''' the same range to every source.
    ''' </summary>
    Private Sub btnCopy_Click(sender As Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        If Not WaveView.Effect Is Nothing Then
            cpyWave = WaveView.Effect.Clone(False)
        Else
            cpyWave = Nothing
        End If
        cpyMin = pfMinMax.DisplayLeftValue
        cpyMax = pfMinMax.DisplayRightValue
        cpyCount = nudCountEffect.Value
        cpyPhase = pfPhase.Value
        cpyOffset = pfOffset.Value
        cpyCLeft = pfCutMinMax.DisplayLeftValue
        cpyCRight = pfCutMinMax.DisplayRightValue
        cpyWidth = pfWidth.Value
        cpySpeed = pfSpeed.Value
        cpySpeedRate = ilSpeedRate.Value
        ' Without a copied effect there is nothing to paste.
        btnPaste.Enabled = Not cpyWave Is Nothing
    End Sub
    ''' <summary>
    ''' The copy buffer belongs to this panel instance. Paste stays disabled until Copy has run
    ''' while an effect was shown.
    ''' </summary>
    Dim cpyWave As TFXWave
    Dim cpyMin As Single
    Dim cpyMax As Single
    Dim cpyCount As Integer
    Dim cpyPhase As Single
    Dim cpyOffset As Single
    Dim cpyCLeft As Single
    Dim cpyCRight As Single
    Dim cpyWidth As Single
    Dim cpySpeed As Single
    Dim cpySpeedRate As Single
    ''' <summary>
    ''' Requires Copy to have stored an effect, which the Paste button's enabled state enforces.
    ''' </summary>
    Private Sub btnPaste_Click(sender As Object, ByVal e As System.EventArgs) Handles btnPaste.Click
        ' A copy of the stored effect, so later edits leave the stored one as it was.
        WaveView.Effect = cpyWave.Clone(False)
        ' The faders are cleared and refilled with one item per current source, all using the
        ' copied ranges.
        pfMinMax.Clear(0.4, 0.6)
        pfCutMinMax.Clear(0, 1)
        For Each source In list_Sources
            pfMinMax.Values.Add(New DControls.ProgressFaderDoubleFeature.ProgressFaderValueItem(cpyMin, cpyMax, source))
            pfCutMinMax.Values.Add(New DControls.ProgressFaderDoubleFeature.ProgressFaderValueItem(cpyCLeft, cpyCRight, source))
        Next
        nudCountEffect.Value = cpyCount
        pfPhase.Value = cpyPhase
        pfOffset.Value = cpyOffset
        pfWidth.Value = cpyWidth
        pfSpeed.Value = cpySpeed
        ilSpeedRate.Value = cpySpeedRate
        ' Update_GUI sends the pasted effect and values to the programmer for every current
        ' source.
        Update_GUI()
    End Sub
End Class
