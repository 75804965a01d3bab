' A WinForms control for picking and adjusting a colour gradient effect on the DMX sources
' selected in the programmer. When the selection changes, it keeps only the sources that have a
' colour feature, then loads the fader and counter values from the first one. Fader and button
' changes go through Change_Value. That method either edits the effect object held by ColorView
' directly, or builds one fade command per kept source and hands the batch to the programmer
' tools. The programmer tools, chase manager and fade math fields are only set by Project_Binding
' when a project has loaded, and every programmer path depends on them.
Imports V3D

''' <summary>
''' Effektauswahl und Effektänderung
''' </summary>
''' <remarks></remarks>
Public Class ctrFXGradientTool
    ''' <summary>
    ''' Sources currently being edited. Every entry has at least one colour feature. Clear_Value
    ''' empties the list, and Change_Value builds one fade command per entry.
    ''' </summary>
    Dim ListOfSources As New List(Of TSource_DMX)
    ''' <summary>
    ''' Shown on the surrounding tab page by Readvalues once a change has produced fade commands.
    ''' </summary>
    Dim Marker As System.Drawing.Image = My.Resources.Marker16
    ''' <summary>
    ''' These three fields stay Nothing until the AfterLoadProject event calls Project_Binding.
    ''' </summary>
    Dim programmerTools As TProgrammerTools
    Dim chaseManager As TChaseManager
    Dim fadeMath As TFadeMath

    ''' <summary>
    ''' Used as the prompt text of the input box in btnSaveSettings_Click.
    ''' </summary>
    <LocalizedField>
    Private Const AssetName As String = "Insert new Effect name"

#Region "Initialization"



    ''' <summary>
    ''' Translation runs after InitializeComponent because it needs the designer-created controls to
    ''' exist. The handlers attach to shared TEvent events.
    ''' </summary>
    Public Sub New()

        InitializeComponent()
        Translator.TranslateControl(Me)

        ' Hinzufügen initialisierungen nach dem InitializeComponent()

        AddHandler TEvent.UpdateProgrammerPages, AddressOf Handle_UpdateProgrammerPages
        AddHandler TEvent.AfterClickRelease, AddressOf Handle_AfterClickRelease
        AddHandler TEvent.PanoramaChanged, AddressOf Handle_PanoramaChanged
        AddHandler TEvent.ProgrammerGrid_SelectedSourcesChanged, AddressOf Handle_Programmer_SelectedSourcesChanged
        AddHandler TEvent.AfterLoadProject, AddressOf Project_Binding

    End Sub

    ''' <summary>
    ''' Takes the project's programmer tools, chase manager and fade math, which the rest of the
    ''' control uses for reading and fading values.
    ''' </summary>
    Private Sub Project_Binding(tbaseProject As TProject)
        programmerTools = tbaseProject.ProgrammerTools
        chaseManager = tbaseProject.ChaseManager
        fadeMath = tbaseProject.FadeMath
    End Sub
#End Region

    ''' <summary>
    ''' Ignores the event when this control raised it.
    ''' </summary>
    Private Sub Handle_UpdateProgrammerPages(sender As Object, e As EventArgs)
        If sender Is Me Then Return
        ' UpdateValue starts with Clear_Value, which empties ListOfSources. Passing that list
        ' directly would wipe the input before it is read, so a copy is passed instead.
        Dim NewSources As New List(Of TSource_DMX)
        NewSources.AddRange(ListOfSources)
        UpdateValue(NewSources)

    End Sub


    ''' <summary>
    ''' The parameter is not used. Re-sending the phase recomputes PHASE_WITH_OFFSET from each
    ''' source's new Panorama.
    ''' </summary>
    Private Sub Handle_PanoramaChanged(PhaseDifference As Object)

        Change_Value(TChaseChannel.FADE_VALUE_TYPES.PHASE)

    End Sub


    Private Sub Handle_AfterClickRelease()
    End Sub


    Private Sub Handle_Programmer_SelectedSourcesChanged(SelectedSources As List(Of TSource_DMX))
        UpdateValue(SelectedSources)

    End Sub

    ''' <summary>
    ''' Keeps only sources with at least one colour feature. The displayed values are read from the
    ''' first colour source kept.
    ''' </summary>
    Public Sub UpdateValue(Sources As List(Of TSource_DMX))
        ' The list is rebuilt from scratch. For example, if the input is [A with Red, B with no
        ' colour feature], ListOfSources becomes [A].
        Clear_Value()
        For Each source In Sources
            Dim IsFX As Boolean = False
            If source.ContainsFeatureType(GetType(Features.TFeature_Amber)) Then
                IsFX = True
            End If
            If source.ContainsFeatureType(GetType(Features.TFeature_Blue)) Then
                IsFX = True
            End If
            If source.ContainsFeatureType(GetType(Features.TFeature_Cyan)) Then
                IsFX = True
            End If
            If source.ContainsFeatureType(GetType(Features.TFeature_Green)) Then
                IsFX = True
            End If
            If source.ContainsFeatureType(GetType(Features.TFeature_Magenta)) Then
                IsFX = True
            End If
            If source.ContainsFeatureType(GetType(Features.TFeature_Red)) Then
                IsFX = True
            End If
            If source.ContainsFeatureType(GetType(Features.TFeature_White)) Then
                IsFX = True
            End If
            If source.ContainsFeatureType(GetType(Features.TFeature_Yellow)) Then
                IsFX = True
            End If
            ' A source is kept if it has any one of the eight colour feature types.
            If IsFX Then
                Me.ListOfSources.Add(source)
            End If
        Next

        ' With no colour source, the controls keep the defaults set by Clear_Value, and Panel2
        ' stays disabled.
        If Me.ListOfSources.Count > 0 Then
            Update_Value(Me.ListOfSources(0))
            Me.ColorView_UpdateGraphic()
        End If

    End Sub

    ''' <summary>
    ''' Resets every control and disables Panel2 until a source with a gradient effect is loaded.
    ''' </summary>
    Private Sub Clear_Value()
        Me.ListOfSources.Clear()
        pfPhase.Value = 0
        Me.nudCountEffect.Value = 1
        pfOffset.Value = 0
        pfSpeed.Value = 0
        pfCutLeft.Value = 0
        pfCutRight.Value = 0
        Me.ColorView.Effect = Nothing
        Panel2.Enabled = False
        Me.ColorView_UpdateGraphic()

    End Sub

    ''' <summary>
    ''' Reads the count, phase, offset, speed and cut values from the programmer chase. This happens
    ''' only when that source's effect there is a TFXColorGardient; otherwise the panel is disabled.
    ''' </summary>
    Private Sub Update_Value(TSource_DMX As TSource_DMX)
        Dim chase = programmerTools.GetProgrammerChase()
        Dim Fx = chase.GetEffect(TSource_DMX)
        If TypeOf Fx Is TFXColorGardient Then
            ColorView.Effect = Fx

            Panel2.Enabled = True

            Me.nudCountEffect.Value = chase.GetProgrammerValue(TSource_DMX).ChannelValue.Effect.EffectCount

            Dim Noise0 = chase.GetProgrammerValue(TSource_DMX).ChannelValue.GetLow()
            Dim Noise1 = chase.GetProgrammerValue(TSource_DMX).ChannelValue.GetHi()

            pfPhase.Value = chase.GetProgrammerValue(TSource_DMX).ChannelValue.Phase
            pfOffset.Value = chase.GetProgrammerValue(TSource_DMX).ChannelValue.Offset
            pfSpeed.Value = chase.GetProgrammerValue(TSource_DMX).ChannelValue.Speed

            pfCutLeft.Value = chase.GetProgrammerValue(TSource_DMX).ChannelValue.Effect.CutLeft
            pfCutRight.Value = chase.GetProgrammerValue(TSource_DMX).ChannelValue.Effect.CutRight


            If Fx Is Nothing Then
                Reset_FXParameters()
            End If


            Me.ColorView_UpdateGraphic()
            UpdateLabels()
        Else
            Panel2.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Fader values are fractions scaled for display, and Int rounds down. For example, phase 0.25
    ''' shows as 90 deg, cut 0.5 as 50%, and speed 0.6 as 120 bpm.
    ''' </summary>
    Private Sub UpdateLabels()
        lblPhase.Text = Int(Me.pfPhase.Value * 360) & " deg"
        lblOffset.Text = Int(Me.pfOffset.Value * 360) & " deg"

        lblCutLeft.Text = Int(Me.pfCutLeft.Value * 100) & "%"
        lblCutRight.Text = Int(Me.pfCutRight.Value * 100) & "%"
        lblSpeed.Text = Int(Me.pfSpeed.Value * 200) & " bpm"
    End Sub


    ''' <summary>
    ''' Pushes count, cuts and offset to the preview before redrawing. Phase and speed are not
    ''' passed to the preview.
    ''' </summary>
    Private Sub ColorView_UpdateGraphic()
        Me.ColorView.Count = Me.nudCountEffect.Value
        Me.ColorView.CutLeft = Me.pfCutLeft.Value
        Me.ColorView.CutRight = Me.pfCutRight.Value
        Me.ColorView.Offset = Me.pfOffset.Value
        Me.ColorView.Count = Me.nudCountEffect.Value
        Me.ColorView.UpdateGraphic()
    End Sub

    ''' <summary>
    ''' Replaces the preview effect with a freshly initialised default gradient. The three
    ''' Change_Value calls each send their own fade batch to the programmer, in the order active,
    ''' minimum, maximum.
    ''' </summary>
    Private Sub btnClearSettings_Click(sender As Object, e As System.EventArgs) Handles btnClearSettings.Click

        Dim ColorGardient = New TFXColorGardient()
        ColorGardient.InitDefault()
        ColorGardient.UpdateEffect()
        Me.ColorView.Effect = ColorGardient
        Change_Value(TChaseChannel.FADE_VALUE_TYPES.FX_ACTIVE)
        Change_Value(TChaseChannel.FADE_VALUE_TYPES.FX_MIN)
        Change_Value(TChaseChannel.FADE_VALUE_TYPES.FX_MAX)
        ' Waits for one fade loop before redrawing and announcing the new programmer values. The
        ' announcement carries Nothing as sender, so the "sender Is Me" check does not filter it.
        fadeMath.WaitOneLoop()

        ColorView.Invalidate()

        TEvent.Raise_UpdateProgrammerValues(Nothing)

    End Sub

    Private Sub btnOpenSettings_Click(sender As Object, e As System.EventArgs) Handles btnOpenSettings.Click
        Dim AllEffects = New List(Of TFXBase)

        ' Only gradient effects from the project's effect list are offered in the chooser.
        For Each singleEffect In Core.Session.Project.AllEffectTypes
            If TypeOf singleEffect Is TFXColorGardient Then
                AllEffects.Add(singleEffect)
            End If
        Next

        Dim form1 = New frmChooseEffect()
        Dim EffectToAdd = CType(form1.ShowDialog(Me.ParentForm, AllEffects), TFXColorGardient)

        ' A Nothing result from the dialog leaves the preview and the programmer unchanged.
        If EffectToAdd IsNot Nothing Then
            Dim EffectClone = DirectCast(EffectToAdd.Clone(True), TFXBase)
            Me.ColorView.Effect = EffectClone

            Change_Value(TChaseChannel.FADE_VALUE_TYPES.FX_ACTIVE)
            Change_Value(TChaseChannel.FADE_VALUE_TYPES.FX_MIN)
            Change_Value(TChaseChannel.FADE_VALUE_TYPES.FX_MAX)
            fadeMath.WaitOneLoop()

            ColorView.Invalidate()
            TEvent.Raise_UpdateProgrammerValues(Nothing)

        End If
    End Sub

    Private Sub btnSaveSettings_Click(sender As Object, e As System.EventArgs) Handles btnSaveSettings.Click
        If Me.ColorView.Effect IsNot Nothing Then

            ' The clone gets the typed name and is appended to the project's effect list, which is
            ' the list btnOpenSettings_Click chooses from. An empty name stores nothing.
            Dim EffectClone = DirectCast(Me.ColorView.Effect.Clone(True), TFXBase)

            Dim Text = ShowInputBox(AssetName, "", "", False)
            If Text <> "" Then
                EffectClone.Name = Text
                Core.Session.Project.AllEffectTypes.Add(EffectClone)

            End If

        End If


    End Sub

    Private Sub btnFXEdit_Click(sender As Object, e As System.EventArgs) Handles btnFXEdit.Click
        ' DirectCast of Nothing yields Nothing, so the check below skips the editor when no effect
        ' is shown. The object passed to the editor is the one held by ColorView.
        Dim GradientClone = DirectCast(ColorView.Effect, TFXColorGardient)
        If GradientClone IsNot Nothing Then
            Dim Form2 = New frmGradientEditor
            Form2.ShowDialog(Me.ParentForm, Core.Session.Project, GradientClone)

            fadeMath.WaitOneLoop()

            ColorView.Invalidate()
        End If
    End Sub


    ''' <summary>
    ''' The count is only written to the preview effect; no fade command is sent for it.
    ''' </summary>
    Private Sub nudCountEffect_AfterChangeValue(sender As Object) Handles nudCountEffect.AfterChangeValue
        Change_Value(TChaseChannel.FADE_VALUE_TYPES.EFFECT_COUNT)
    End Sub


    ''' <summary>
    ''' The phase, offset and speed faders go through the programmer fade path. The two cut faders
    ''' only edit the preview effect.
    ''' </summary>
    Private Sub Fader_OnFaderChange(sender As Object, ByVal Old As Boolean, e As MouseEventArgs) Handles pfPhase.OnFaderChange
        Change_Value(TChaseChannel.FADE_VALUE_TYPES.PHASE)
    End Sub


    Private Sub pfCutLeft_OnFaderChange(sender As Object, ByVal Old As Boolean, e As MouseEventArgs) Handles pfCutLeft.OnFaderChange
        Change_Value(TChaseChannel.FADE_VALUE_TYPES.CUTLEFT)
    End Sub


    Private Sub pfCutRight_OnFaderChange(sender As Object, ByVal Old As Boolean, e As MouseEventArgs) Handles pfCutRight.OnFaderChange
        Change_Value(TChaseChannel.FADE_VALUE_TYPES.CUTRIGHT)
    End Sub


    Private Sub CtrlOffsetProgrammer_OnFaderChange(sender As Object, ByVal Old As Boolean, e As MouseEventArgs) Handles pfOffset.OnFaderChange
        Change_Value(TChaseChannel.FADE_VALUE_TYPES.OFFSET)
    End Sub


    Private Sub CtrlSpeedProgrammer_OnFaderChange(sender As Object, ByVal Old As Boolean, e As MouseEventArgs) Handles pfSpeed.OnFaderChange
        Change_Value(TChaseChannel.FADE_VALUE_TYPES.SPEED)
    End Sub


    ''' <summary>
    ''' Unlike Clear_Value, this sets the right cut to 1 rather than 0.
    ''' </summary>
    Private Sub Reset_FXParameters()
        Me.nudCountEffect.Value = 1
        Me.pfPhase.Value = 0
        pfOffset.Value = 0
        pfSpeed.Value = 0

        pfCutLeft.Value = 0
        Me.pfCutRight.Value = 1

    End Sub

    ''' <summary>
    ''' Count and cut changes write straight into ColorView.Effect and return early. They need that
    ''' effect to be set, and they skip the programmer, the event and the labels.
    ''' </summary>
    Private Sub Change_Value(FadeType As TChaseChannel.FADE_VALUE_TYPES)
        If (FadeType = TChaseChannel.FADE_VALUE_TYPES.EFFECT_COUNT) Then
            ColorView.Effect.EffectCount = Me.nudCountEffect.Value

            ColorView_UpdateGraphic()

            Exit Sub
        End If

        If (FadeType = TChaseChannel.FADE_VALUE_TYPES.CUTLEFT) Then
            ColorView.Effect.CutLeft = Me.pfCutLeft.Value

            ColorView_UpdateGraphic()

            Exit Sub
        End If

        If (FadeType = TChaseChannel.FADE_VALUE_TYPES.CUTRIGHT) Then
            ColorView.Effect.CutRight = Me.pfCutRight.Value

            ColorView_UpdateGraphic()

            Exit Sub
        End If

        ' All other types are collected across every source into one list, which is sent in a
        ' single Programmer_FadeTo call.
        Dim FadeCommands = New List(Of TFadeCommand)
        For Each source In Me.ListOfSources

            Change_Value(FadeCommands, source, FadeType)

        Next

        programmerTools.Programmer_FadeTo(FadeCommands)

        ColorView_UpdateGraphic()

        TEvent.Raise_UpdateProgrammerValues(Me)
        UpdateLabels()

        ' The list is empty, and the marker left unchanged, when no source already has an effect
        ' in the chase and the type is not FX_ACTIVE.
        If FadeCommands.Count > 0 Then
            Readvalues(True)

        End If
    End Sub


    ''' <summary>
    ''' FX_ACTIVE always adds a command that carries the preview effect. Other types add commands
    ''' only for sources that already have an effect in the programmer chase.
    ''' </summary>
    Private Sub Change_Value(ByVal ListOfChanges As List(Of TFadeCommand), TSource_DMX As TSource_DMX, FadeType As TChaseChannel.FADE_VALUE_TYPES)

        If FadeType = TChaseChannel.FADE_VALUE_TYPES.FX_ACTIVE Then
            'Alle notwendigen Werte für den Aufruf
            ListOfChanges.Add(New TFadeCommand(TSource_DMX, Me.ColorView.Effect, 0, 0, True))
        End If

        Dim Chase = programmerTools.GetProgrammerChase()
        Dim FX = Chase.GetEffect(TSource_DMX)
        If Not FX Is Nothing Then

            'Wenn nicht der Effektparameter geändert wird, die Werte verändern
            If FadeType = TChaseChannel.FADE_VALUE_TYPES.OFFSET Then
                ListOfChanges.Add(New TFadeCommand(TSource_DMX, TChaseChannel.FADE_VALUE_TYPES.OFFSET, pfOffset.Value, 0, 0, True))
            End If

            ' FX_MIN and FX_MAX are both sent as OFFSET fades, to 0 and to 1 respectively.
            If FadeType = TChaseChannel.FADE_VALUE_TYPES.FX_MIN Then
                ListOfChanges.Add(New TFadeCommand(TSource_DMX, TChaseChannel.FADE_VALUE_TYPES.OFFSET, 0, 0, 0, True))
            End If
            If FadeType = TChaseChannel.FADE_VALUE_TYPES.FX_MAX Then
                ListOfChanges.Add(New TFadeCommand(TSource_DMX, TChaseChannel.FADE_VALUE_TYPES.OFFSET, 1, 0, 0, True))
            End If

            If FadeType = TChaseChannel.FADE_VALUE_TYPES.SPEED Then
                ListOfChanges.Add(New TFadeCommand(TSource_DMX, TChaseChannel.FADE_VALUE_TYPES.SPEED, pfSpeed.Value, 0, 0, True))
            End If

            If FadeType = TChaseChannel.FADE_VALUE_TYPES.PHASE Then
                ListOfChanges.Add(New TFadeCommand(TSource_DMX, TChaseChannel.FADE_VALUE_TYPES.PHASE, pfPhase.Value, 0, 0, True))
                ' The second phase value is scaled by the source's panorama. For example, a phase
                ' of 0.5 with a Panorama of 0.4 gives 0.2.
                ListOfChanges.Add(New TFadeCommand(TSource_DMX, TChaseChannel.FADE_VALUE_TYPES.PHASE_WITH_OFFSET, pfPhase.Value * TSource_DMX.SubFixture.Panorama, 0, 0, True))
            End If
        End If


    End Sub

    ''' <summary>
    ''' Expects the grandparent control to be a DevExpress TabNavigationPage. The implicit
    ''' conversion throws InvalidCastException if it is not.
    ''' </summary>
    Private Sub Readvalues(changed As Boolean)


        If Me.Parent IsNot Nothing Then
            Dim am As Control = Me.Parent
            Dim tapPage As Object = am.Parent
            Dim navigationPage As DevExpress.XtraBars.Navigation.TabNavigationPage = tapPage
            navigationPage.ItemShowMode = DevExpress.XtraBars.Navigation.ItemShowMode.ImageAndText
            ' The marker is set only when the page has no image yet. Nothing in this method clears
            ' an image that is already shown.
            If navigationPage.Image Is Nothing Then
                If changed Then
                    navigationPage.Image = Marker
                    navigationPage.Refresh()
                Else
                    navigationPage.Image = Nothing

                End If
            End If
        End If
    End Sub

End Class
