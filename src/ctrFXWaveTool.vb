' Provides a user control for editing a wave effect on a list of DMX sources. UpdateValue clears
' the form, then reads the first source's effect and values out of the programmer chase into the
' faders, the feature list and the WaveView preview. Fader, list and button handlers all go
' through UpdateActiveProgrammer. That method either edits WaveView.Effect directly, or builds one
' fade command per source and hands the batch to the programmer. The programmer tools, chase
' manager and fade math come from the loaded project, so Init must run through AfterLoadProject
' before any value is pushed or read.
Imports V3D
Imports Globals
Public Class ctrFXWaveTool

#Region "initialisations"

    ''' <summary>
    ''' Sources the control edits. UpdateValue refills it and UpdateActiveProgrammer iterates it,
    ''' but only its first entry feeds the values shown in the form.
    ''' </summary>
    Dim Sources As New List(Of TSource_DMX)
    ''' <summary>
    ''' Icon that HighlightEffect places on the parent tab page once a fade command has been sent.
    ''' </summary>
    Private BaseEffectImage As Image = My.Resources.Marker16
    ''' <summary>
    ''' Set by Init from the loaded project; stays Nothing until AfterLoadProject fires.
    ''' </summary>
    Dim programmerTools As TProgrammerTools
    Dim chaseManager As TChaseManager
    Dim fadeMath As TFadeMath

    ''' <summary>
    ''' Prompt text passed to ShowInputBox when the current effect is saved under a new name.
    ''' </summary>
    <LocalizedField>
    Private Const msgID As String = "Insert new Effect name"

#End Region

    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        Translator.TranslateControl(Me)

        ' Subscribing here lets project loads, panorama changes and programmer page updates reach
        ' the control without a caller holding a reference to it.
        AddHandler TEvent.UpdateProgrammerPages, AddressOf TEvent_UpdateProgrammerPages
        AddHandler TEvent.AfterClickRelease, AddressOf Raise_AfterClickRelease
        AddHandler TEvent.PanoramaChanged, AddressOf TEvent_AfterPanoramaChanged
        AddHandler TEvent.AfterLoadProject, AddressOf Event_AfterLoadProject

        ' Paste stays off until a copy has stored an effect.
        btnPaste.Enabled = False

    End Sub


    ''' <summary>
    ''' Caches the project's services; every push to the programmer and every read from the chase
    ''' uses them.
    ''' </summary>
    Private Sub Init(tproject As TProject)

        programmerTools = tproject.ProgrammerTools
        chaseManager = tproject.ChaseManager
        fadeMath = tproject.FadeMath

    End Sub


#Region "Events from TEvent"

    Private Sub TEvent_UpdateProgrammerPages(sender As Object, e As EventArgs)

        ' Updates that this control raised itself are skipped.
        If Not sender Is Me Then

            ' A copy is needed because UpdateValue clears Me.Sources before adding its argument.
            ' Passing the field itself would empty it first and leave the control with no sources.
            Dim localSources As New List(Of TSource_DMX)
            localSources.AddRange(Me.Sources)

            UpdateValue(localSources)

        End If

    End Sub

    ''' <summary>
    ''' A panorama change alters the PhasePanorama value each source needs, so the phase is sent
    ''' again for every source in the chase.
    ''' </summary>
    Private Sub TEvent_AfterPanoramaChanged(ByVal BaseChannels As Object)

        UpdateActiveProgrammer(TChaseChannel.FADE_VALUE_TYPES.Phase)

    End Sub

    Private Sub Raise_AfterClickRelease(ByVal sender As Object)

        Event_AfterClickRelease()

    End Sub

    Private Sub Event_AfterClickRelease()

    End Sub

    Private Sub Event_AfterLoadProject(ByVal tproject As TBaseProject)

        Init(tproject)

    End Sub

#End Region

#Region "Update Values from programmer or effect"


    ''' <summary>
    ''' The parameter shadows the field, so Me.Sources is the stored list and Sources is the
    ''' incoming one. Everything is reset first. With an empty list the faders keep the defaults
    ''' from ClearAllValues and the preview shows no effect.
    ''' </summary>
    Public Sub UpdateValue(ByVal Sources As List(Of TSource_DMX))

        ClearAllValues()

        Me.Sources.AddRange(Sources.ToArray)

        If Me.Sources.Count > 0 Then

            UpdateComboBoxTypes()

            If Sources.Count > 0 Then

                UpdateValuesFromSource(Sources(0))

            End If

            UpdateLabelTexts()

        End If


    End Sub

    ''' <summary>
    ''' Resets the form to its idle state. The fader defaults here differ from SetDefaultValues,
    ''' e.g. a 0.4 to 0.6 range instead of 0 to 1.
    ''' </summary>
    Private Sub ClearAllValues()

        Sources.Clear()
        cmbFeature.Items.Clear()

        pfPhase.Value = 0
        nudCountEffect.Value = 1
        pfMin.Value = 0.4
        pfMax.Value = 0.6
        pfOffset.Value = 0
        pfSpeed.Value = 0.05
        pfCutLeft.Value = 0
        pfCutRight.Value = 1
        pfPhase.Value = 1
        pfWidth.Value = 1

        ' With the effect cleared, the count, cut and width faders have nothing to edit until a
        ' source or a dialog supplies an effect.
        WaveView.Effect = Nothing

        UpdateAllLabels()
        UpdateLabelTexts()

    End Sub

    ''' <summary>
    ''' Reads the wave effect and its parameters for one source from the programmer chase. When the
    ''' source has no wave effect, Panel4 is disabled and the faders keep their current values.
    ''' </summary>
    Private Sub UpdateValuesFromSource(ByVal Source As TSource_DMX)

        Dim programmerChase As TChase = programmerTools.GetProgrammerChase

        Dim fx As TFXBase = programmerChase.GetEffect(Source)
        If TypeOf fx Is TFXWave Then

            WaveView.Effect = fx
            Panel4.Enabled = True
            nudCountEffect.Value = programmerChase.GetProgrammerValue(Source).ChannelValue.Effect.EffectCount

            ' Low and high are raw channel values. They choose the feature below and are converted
            ' to that feature's scale for pfMin and pfMax.
            Dim ValueLow As Single = programmerChase.GetProgrammerValue(Source).ChannelValue.GetLow
            Dim ValueHi As Single = programmerChase.GetProgrammerValue(Source).ChannelValue.GetHi


            pfPhase.Value = programmerChase.GetProgrammerValue(Source).ChannelValue.Phase
            pfOffset.Value = programmerChase.GetProgrammerValue(Source).ChannelValue.Offset
            pfSpeed.Value = programmerChase.GetProgrammerValue(Source).ChannelValue.Speed

            ilSpeedRate.Value = programmerChase.GetProgrammerValue(Source).ChannelValue.Rate

            pfCutLeft.Value = programmerChase.GetProgrammerValue(Source).ChannelValue.Effect.CutLeft
            pfCutRight.Value = programmerChase.GetProgrammerValue(Source).ChannelValue.Effect.CutRight
            pfWidth.Value = programmerChase.GetProgrammerValue(Source).ChannelValue.Effect.Width

            ' The tag stops cmbFeature_SelectedIndexChanged from pushing Min and Max back to the
            ' programmer while the selection is changed here.
            cmbFeature.Tag = "X"
            cmbFeature.SelectedItem = Nothing

            Dim Feature As TBaseFeature

            ' Walks the visible features from last to first and stops at the first whose raw range
            ' covers both values. For example, low 0.3 and high 0.6 match a feature spanning 0.25
            ' to 0.75 but not one spanning 0.5 to 1.
            For n As Integer = Source.VisibleFeatures.Count - 1 To 0 Step -1
                Feature = Source.VisibleFeatures(n)
                Dim FeatureValueLow As Single = Feature.Minimum_Value
                Dim FeatureValueHi As Single = Feature.Maximum_Value
                If FeatureValueLow <= ValueLow And FeatureValueHi >= ValueHi Then

                    GoTo Found

                End If
            Next

            ' With no covering feature, the selection stays empty and pfMin and pfMax keep their
            ' previous values.
            GoTo NotFound

Found:
            cmbFeature.SelectedItem = Feature
            pfMin.Value = Feature.Conv_RAW_To_FeatureValue(ValueLow)
            pfMax.Value = Feature.Conv_RAW_To_FeatureValue(ValueHi)
NotFound:

            ' Clearing the tag lets the user's own selection changes send the range again.
            cmbFeature.Tag = Nothing

            If fx Is Nothing Then
                SetDefaultValues()

            End If


            UpdateLabelTexts()

            UpdateAllLabels()

            Exit Sub

        Else
            Panel4.Enabled = False

        End If


    End Sub


    ''' <summary>
    ''' Label texts use Int, which rounds down: a fader at 0.456 shows 45%, a phase of 0.25 shows 90
    ''' deg and a speed of 0.05 shows 10 bpm.
    ''' </summary>
    Private Sub UpdateAllLabels()

        lblMin.Text = Int(pfMin.Value * 100).ToString & "%"
        lblMax.Text = Int(pfMax.Value * 100).ToString & "%"
        lblPhase.Text = Int(pfPhase.Value * 360).ToString & " deg"
        lblOffset.Text = Int(pfOffset.Value * 360).ToString & " deg"
        lblCurLeft.Text = Int(pfCutLeft.Value * 100).ToString & "%"
        lblCutRight.Text = Int(pfCutRight.Value * 100).ToString & "%"
        lblSpeed.Text = Int(pfSpeed.Value * 200).ToString & " bpm"
        lblWidth.Text = Int(pfWidth.Value * 100).ToString & "%"

    End Sub

#End Region


    ''' <summary>
    ''' Copies the fader values into WaveView and redraws the preview. It writes no label text and
    ''' sends nothing to the programmer.
    ''' </summary>
    Private Sub UpdateLabelTexts()


        WaveView.Min = pfMin.Value
        WaveView.Max = pfMax.Value

        WaveView.CutLeft = pfCutLeft.Value
        WaveView.CutRight = pfCutRight.Value
        WaveView.Offset = pfOffset.Value

        WaveView.Count = CInt(nudCountEffect.Value)
        WaveView.Width = pfWidth.Value
        WaveView.UpdateGraphic()


    End Sub


    ''' <summary>
    ''' Fills the feature list from the first source only, so features of the other sources are not
    ''' listed. The tag keeps the initial selection of index 0 from sending Min and Max.
    ''' </summary>
    Private Sub UpdateComboBoxTypes()

        cmbFeature.Tag = "X"

        cmbFeature.Items.Clear()


        For Each Feature As TBaseFeature In Sources(0).VisibleFeatures

            cmbFeature.Items.Add(Feature)

        Next

        If cmbFeature.Items.Count > 0 Then cmbFeature.SelectedIndex = 0

        cmbFeature.Tag = Nothing


    End Sub

#Region "Effect Control"

    ''' <summary>
    ''' Offers only the saved effect types that are waves, applies Clone(True) of the chosen one to
    ''' the preview, and pushes all values to the sources.
    ''' </summary>
    Private Sub btnEffect_Click(sender As Object, e As EventArgs) Handles btnOpenSettings.Click

        Dim Effects As New List(Of TFXBase)

        For Each fx As TFXBase In Core.Session.Project.AllEffectTypes

            If TypeOf fx Is TFXWave Then
                Effects.Add(fx)
            End If

        Next

        Dim frm As New frmChooseEffect
        Dim Effect As TFXWave = frm.ShowDialog(Me.ParentForm, Effects)
        If Not Effect Is Nothing Then
            Dim NewEffect As TFXBase = Effect.Clone(True)
            WaveView.Effect = NewEffect
            FadeToValues()

        End If

    End Sub

    ''' <summary>
    ''' Saves Clone(True) of the previewed effect into the project's effect types under a name from
    ''' the input box; an empty name cancels the save.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSaveSettings.Click

        If Not WaveView.Effect Is Nothing Then
            Dim Effect As TFXBase = WaveView.Effect.Clone(True)

            Dim coolname As String = ShowInputBox(msgID, "", "", False)
            If coolname <> "" Then
                Effect.Name = coolname
                Core.Session.Project.AllEffectTypes.Add(Effect)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Replaces the preview with a freshly initialised default wave and sends it, with the current
    ''' Min and Max, to the sources. It then notifies other pages and opens the wave editor on the
    ''' new effect.
    ''' </summary>
    Private Sub btnDeleteSettings_Click(sender As Object, e As EventArgs) Handles btnClearSettings.Click

        Dim Effect As New TFXWave()
        Effect.InitDefault()
        Effect.UpdateEffect()
        WaveView.Effect = Effect
        fadeMath.WaitOneLoop()
        WaveView.Invalidate()

        UpdateActiveProgrammer(TChaseChannel.FADE_VALUE_TYPES.RecreateEffect)
        UpdateActiveProgrammer(TChaseChannel.FADE_VALUE_TYPES.Min)
        UpdateActiveProgrammer(TChaseChannel.FADE_VALUE_TYPES.Max)

        TEvent.Raise_UpdateProgrammerValues(Nothing)

        btnFXEdit_Click(btnFXEdit, Nothing)

    End Sub

    ''' <summary>
    ''' Opens the wave editor modally, passing the effect object that WaveView holds. Nothing
    ''' happens when no effect is shown.
    ''' </summary>
    Private Sub btnFXEdit_Click(sender As Object, e As EventArgs) Handles btnFXEdit.Click

        Dim effectWave As TFXWave = WaveView.Effect
        If Not effectWave Is Nothing Then

            Dim frm As New Depence_2.frmWaveGenerator2
            frm.ShowDialog(ParentForm, Core.Session.Project, effectWave)
            fadeMath.WaitOneLoop()
            WaveView.Invalidate()

        End If


    End Sub


#End Region

#Region "Changevalues"

    ''' <summary>
    ''' Only a change made by the user, with Tag empty, sends the range again. The selected feature
    ''' changes how pfMin and pfMax convert to raw values.
    ''' </summary>
    Private Sub cmbFeature_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbFeature.SelectedIndexChanged

        If cmbFeature.Tag Is Nothing Then

            UpdateActiveProgrammer(TChaseChannel.FADE_VALUE_TYPES.Min)
            UpdateActiveProgrammer(TChaseChannel.FADE_VALUE_TYPES.Max)

        End If

    End Sub

    Private Sub nudCountEffect_AfterChangeValue(sender As Object) Handles nudCountEffect.AfterChangeValue
        UpdateActiveProgrammer(TChaseChannel.FADE_VALUE_TYPES.EffectCount)
    End Sub

    Private Sub pfMin_OnFaderChange(sender As Object, init As Boolean, ByVal MouseEventArgs As System.Windows.Forms.MouseEventArgs) Handles pfMin.OnFaderChange
        UpdateActiveProgrammer(TChaseChannel.FADE_VALUE_TYPES.Min)
    End Sub

    Private Sub pfMax_OnFaderChange(sender As Object, init As Boolean, ByVal MouseEventArgs As System.Windows.Forms.MouseEventArgs) Handles pfMax.OnFaderChange
        UpdateActiveProgrammer(TChaseChannel.FADE_VALUE_TYPES.Max)
    End Sub
    Private Sub pfPhase_OnFaderChange(sender As Object, init As Boolean, ByVal MouseEventArgs As System.Windows.Forms.MouseEventArgs) Handles pfPhase.OnFaderChange

        UpdateActiveProgrammer(TChaseChannel.FADE_VALUE_TYPES.Phase)

    End Sub

    Private Sub pfCutLeft_OnFaderChange(sender As Object, init As Boolean, ByVal MouseEventArgs As System.Windows.Forms.MouseEventArgs) Handles pfCutLeft.OnFaderChange


        UpdateActiveProgrammer(TChaseChannel.FADE_VALUE_TYPES.CutLeft)

    End Sub

    Private Sub pfCutRight_OnFaderChange(sender As Object, init As Boolean, ByVal MouseEventArgs As System.Windows.Forms.MouseEventArgs) Handles pfCutRight.OnFaderChange

        UpdateActiveProgrammer(TChaseChannel.FADE_VALUE_TYPES.CutRight)

    End Sub

    Private Sub pfOffset_OnFaderChange(sender As Object, init As Boolean, ByVal MouseEventArgs As System.Windows.Forms.MouseEventArgs) Handles pfOffset.OnFaderChange
        UpdateActiveProgrammer(TChaseChannel.FADE_VALUE_TYPES.Offset)
    End Sub

    ''' <summary>
    ''' pfWidth changes also arrive here, so moving pfWidth sends the speed as well as updating the
    ''' width.
    ''' </summary>
    Private Sub pfSpeed_OnFaderChange(sender As Object, init As Boolean, MouseEventArgs As System.Windows.Forms.MouseEventArgs) Handles pfSpeed.OnFaderChange, pfWidth.OnFaderChange

        UpdateActiveProgrammer(TChaseChannel.FADE_VALUE_TYPES.MoveSpeed)

    End Sub


    Private Sub ilRate_AfterChangeValue(sender As Object) Handles ilSpeedRate.AfterChangeValue

        UpdateActiveProgrammer(TChaseChannel.FADE_VALUE_TYPES.Rate)

    End Sub

    Private Sub pfWidth_OnFaderChange(sender As Object, init As Boolean, MouseEventArgs As MouseEventArgs) Handles pfWidth.OnFaderChange

        UpdateActiveProgrammer(TChaseChannel.FADE_VALUE_TYPES.Width)

    End Sub

    ''' <summary>
    ''' Full-range defaults: range 0 to 1, one effect, no phase, offset or speed, and rate 1.
    ''' </summary>
    Private Sub SetDefaultValues()

        nudCountEffect.Value = 1
        pfMin.Value = 0.0
        pfMax.Value = 1.0
        pfPhase.Value = 0
        pfOffset.Value = 0
        pfSpeed.Value = 0.0
        pfCutLeft.Value = 0
        pfCutRight.Value = 1
        ilSpeedRate.Value = 1

    End Sub

#End Region

#Region "Apply Progressbar Values Changes To Sources And Fixture"


    ''' <summary>
    ''' Updates the active programmer.
    ''' </summary>
    ''' <param name="fade_VALUE_TYPES">The fade_ value_ types.</param>
    Private Sub UpdateActiveProgrammer(ByVal fade_VALUE_TYPES As TChaseChannel.FADE_VALUE_TYPES)

        ' Count, cut and width changes only edit WaveView.Effect and redraw, sending no fade
        ' command, so an effect must be set. Every other type builds one batch of fade commands
        ' over all sources.
        If fade_VALUE_TYPES = TChaseChannel.FADE_VALUE_TYPES.EffectCount Then

            WaveView.Effect.EffectCount = nudCountEffect.Value
            UpdateLabelTexts()
            Exit Sub

        End If

        If fade_VALUE_TYPES = TChaseChannel.FADE_VALUE_TYPES.CutLeft Then

            WaveView.Effect.CutLeft = pfCutLeft.Value

            UpdateLabelTexts()
            Exit Sub

        End If

        If fade_VALUE_TYPES = TChaseChannel.FADE_VALUE_TYPES.CutRight Then

            WaveView.Effect.CutRight = pfCutRight.Value

            UpdateLabelTexts()
            Exit Sub

        End If

        If fade_VALUE_TYPES = TChaseChannel.FADE_VALUE_TYPES.Width Then

            WaveView.Effect.Width = pfWidth.Value

            UpdateLabelTexts()
            Exit Sub

        End If

        ' The selected feature decides how pfMin and pfMax map to raw values; with none selected
        ' the fader values are sent unchanged.
        Dim Feature As TBaseFeature = cmbFeature.SelectedItem
        Dim fadeCommands As New List(Of TFadeCommand)

        For Each Source As TSource_DMX In Sources

            Dim proceed As Boolean = True

            ' Phase goes only to sources that already hold a channel in the programmer chase.
            If fade_VALUE_TYPES = TChaseChannel.FADE_VALUE_TYPES.Phase Then

                If Not programmerTools.GetProgrammerChase.ContainsChannel(Source) Then proceed = False

            End If

            If proceed Then
                UpdateProgrammerValuesForFadeCommand(fadeCommands, Feature, Source, fade_VALUE_TYPES)
            End If

        Next


        ' All commands go to the programmer in one call, and nothing is sent when no source
        ' produced a command.
        If fadeCommands.Count > 0 Then programmerTools.Programmer_FadeTo(fadeCommands)

        UpdateLabelTexts()
        ' Passing Me as sender marks this control as the origin of the refresh.
        TEvent.Raise_RefreshProgrammerPage(Me)

        UpdateAllLabels()

        ' The tab icon is set only after commands were actually sent.
        If fadeCommands.Count > 0 Then
            HighlightEffect(True)
        End If

    End Sub

    ''' <summary>
    ''' Updates the programmer values for fade command.
    ''' </summary>
    ''' <param name="fadeCommands">The fade commands.</param>
    ''' <param name="Feature">The feature.</param>
    ''' <param name="Source">The source.</param>
    ''' <param name="fade_VALUE_TYPES">The fade_ value_ types.</param>
    Private Sub UpdateProgrammerValuesForFadeCommand(ByVal fadeCommands As List(Of TFadeCommand), ByVal Feature As TBaseFeature, ByVal Source As TSource_DMX, ByVal fade_VALUE_TYPES As TChaseChannel.FADE_VALUE_TYPES)


        Dim ValueLow As Single = pfMin.Value
        Dim ValueHi As Single = pfMax.Value

        If Not Feature Is Nothing Then

            ValueLow = Feature.Conv_FeatureValue_To_RAW(ValueLow)
            ValueHi = Feature.Conv_FeatureValue_To_RAW(ValueHi)

            ' A raw value outside 0..1 after conversion is replaced by 0.5. With no feature
            ' selected, the fader values are used unchanged.
            If ValueLow < 0 Or ValueLow > 1 Then

                ValueLow = 0.5

            End If

            If ValueHi < 0 Or ValueHi > 1 Then

                ValueHi = 0.5

            End If

        End If


        ' Min and Max are sent as a centre and a length rather than as two ends: low 0.2 and high
        ' 0.6 give Effect 0.4 and Length 0.4. Either type sends both commands.
        If fade_VALUE_TYPES = TChaseChannel.FADE_VALUE_TYPES.Min Or _
            fade_VALUE_TYPES = TChaseChannel.FADE_VALUE_TYPES.Max Then


            Dim NewValueLow As Single = ValueLow
            Dim NewValueHi As Single = ValueHi

            Dim ValueMid As Single
            ValueMid = (NewValueHi - NewValueLow) / 2 + NewValueLow
            Dim ValueLength As Single = NewValueHi - NewValueLow
            fadeCommands.Add(New TFadeCommand(Source, TChaseChannel.FADE_VALUE_TYPES.Effect, ValueMid, 0, 0, True))
            fadeCommands.Add(New TFadeCommand(Source, TChaseChannel.FADE_VALUE_TYPES.Length, ValueLength, 0, 0, True))
            Exit Sub

        End If


        ' RecreateEffect sends the current WaveView.Effect to the source.
        If fade_VALUE_TYPES = TChaseChannel.FADE_VALUE_TYPES.RecreateEffect Then
            fadeCommands.Add(New TFadeCommand(Source, WaveView.Effect, 0, 0, True))
        End If


        If fade_VALUE_TYPES = TChaseChannel.FADE_VALUE_TYPES.MoveSpeed Then
            fadeCommands.Add(New TFadeCommand(Source, TChaseChannel.FADE_VALUE_TYPES.MoveSpeed, pfSpeed.Value, 0, 0, True))
        End If

        If fade_VALUE_TYPES = TChaseChannel.FADE_VALUE_TYPES.Rate Then
            fadeCommands.Add(New TFadeCommand(Source, TChaseChannel.FADE_VALUE_TYPES.Rate, ilSpeedRate.Value, 0, 0, True))
        End If
        If fade_VALUE_TYPES = TChaseChannel.FADE_VALUE_TYPES.Offset Then
            fadeCommands.Add(New TFadeCommand(Source, TChaseChannel.FADE_VALUE_TYPES.Offset, pfOffset.Value, 0, 0, True))

        End If

        ' Two commands are sent: the plain phase, and the phase scaled by the fixture's panorama.
        ' For example, a phase of 0.5 and a panorama of 0.4 give 0.2.
        If fade_VALUE_TYPES = TChaseChannel.FADE_VALUE_TYPES.Phase Then

            fadeCommands.Add(New TFadeCommand(Source, TChaseChannel.FADE_VALUE_TYPES.Phase, pfPhase.Value, 0, 0, True))

            Dim NewValue As Single
            NewValue = pfPhase.Value * Source.SubFixture.Panorama
            fadeCommands.Add(New TFadeCommand(Source, TChaseChannel.FADE_VALUE_TYPES.PhasePanorama, NewValue, 0, 0, True))

        End If

    End Sub

#End Region

    ''' <summary>
    ''' Shows BaseEffectImage on the tab page two parents up. The image is set only when the page
    ''' has none, so an existing icon is left in place.
    ''' </summary>
    Private Sub HighlightEffect(FadeIn As Boolean)

        If Not Me.Parent Is Nothing Then

            ' The control must sit two levels inside a TabNavigationPage for this assignment to
            ' succeed.
            Dim pan As DevExpress.XtraBars.Navigation.TabNavigationPage = Me.Parent.Parent

            pan.ItemShowMode = DevExpress.XtraBars.Navigation.ItemShowMode.ImageAndText

            If pan.Image Is Nothing Then
                If FadeIn Then
                    pan.Image = BaseEffectImage
                    pan.Refresh()
                Else
                    pan.Image = Nothing
                End If
            End If

        End If

    End Sub

#Region "copy/paste"

    ''' <summary>
    ''' Clipboard held by this control: the copied effect and a snapshot of every fader value,
    ''' filled by Copy and read by Paste.
    ''' </summary>
    Dim cfxValue As TFXWave
    Dim cMin As Single
    Dim cMax As Single
    Dim cCount As Integer
    Dim cPhase As Single
    Dim cOffset As Single
    Dim cCutLeft As Single
    Dim cCutRight As Single
    Dim cWidth As Single
    Dim cMoveSpeed As Single
    Dim cRate As Single


    ''' <summary>
    ''' Stores Clone(False) of the previewed effect together with the current fader values.
    ''' </summary>
    Private Sub btnFXCopy_Click(sender As Object, e As EventArgs) Handles btnCopy.Click

        If Not WaveView.Effect Is Nothing Then
            cfxValue = WaveView.Effect.Clone(False)
        Else
            cfxValue = Nothing
        End If

        cMin = pfMin.Value
        cMax = pfMax.Value
        cCount = CInt(nudCountEffect.Value)
        cPhase = pfPhase.Value
        cOffset = pfOffset.Value
        cCutLeft = pfCutLeft.Value
        cCutRight = pfCutRight.Value
        cWidth = pfWidth.Value

        cMoveSpeed = pfSpeed.Value

        cRate = ilSpeedRate.Value

        ' Without a copied effect there is nothing to paste.
        btnPaste.Enabled = Not cfxValue Is Nothing

    End Sub

    Private Sub btnFXPaste_Click(sender As Object, e As EventArgs) Handles btnPaste.Click


        ' Paste assigns a copy of the stored effect, so later edits leave the stored one as it
        ' was, and then pushes every value through FadeToValues.
        WaveView.Effect = cfxValue.Clone(False)

        pfMin.Value = cMin
        pfMax.Value = cMax
        nudCountEffect.Value = cCount
        pfPhase.Value = cPhase
        pfOffset.Value = cOffset
        pfCutLeft.Value = cCutLeft
        pfCutRight.Value = cCutRight
        pfWidth.Value = cWidth
        pfSpeed.Value = cMoveSpeed
        ilSpeedRate.Value = cRate

        FadeToValues()

    End Sub

    ''' <summary>
    ''' Pushes every fader value to the sources in a fixed order, starting with RecreateEffect. It
    ''' then reloads the form from the first source. With no sources, only the preview is updated.
    ''' </summary>
    Private Sub FadeToValues()

        UpdateLabelTexts()

        If Sources.Count = 0 Then Exit Sub


        UpdateActiveProgrammer(TChaseChannel.FADE_VALUE_TYPES.RecreateEffect)
        UpdateActiveProgrammer(TChaseChannel.FADE_VALUE_TYPES.Min)
        UpdateActiveProgrammer(TChaseChannel.FADE_VALUE_TYPES.Max)
        UpdateActiveProgrammer(TChaseChannel.FADE_VALUE_TYPES.EffectCount)
        UpdateActiveProgrammer(TChaseChannel.FADE_VALUE_TYPES.CutLeft)
        UpdateActiveProgrammer(TChaseChannel.FADE_VALUE_TYPES.CutRight)
        UpdateActiveProgrammer(TChaseChannel.FADE_VALUE_TYPES.Offset)
        UpdateActiveProgrammer(TChaseChannel.FADE_VALUE_TYPES.Phase)
        UpdateActiveProgrammer(TChaseChannel.FADE_VALUE_TYPES.MoveSpeed)
        UpdateActiveProgrammer(TChaseChannel.FADE_VALUE_TYPES.Rate)

        fadeMath.WaitOneLoop()
        WaveView.Invalidate()

        ' Reloading from the first source overwrites the faders with values read back from the
        ' programmer chase.
        UpdateValuesFromSource(Sources.First)

        ' Nothing as sender means no handler treats this refresh as coming from this control.
        TEvent.Raise_RefreshProgrammerPage(Nothing)


    End Sub

#End Region


End Class
