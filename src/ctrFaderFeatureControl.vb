' A fader panel for a DMX selection: the user picks one feature shared by the selected functions,
' then sets it for all of them by scroll, preset button or typed value. OnSelectionChange stores
' the selection, and the refresh path builds one button per unique feature. It then selects the
' feature that holds the first function's programmer value, draws one fader bar per function and
' formats the label in percent, DMX or hex. Every value change becomes a list of TFadeCommand
' passed to Programmer_FadeTo, followed by a TEvent broadcast. InitOneTime must run before any
' refresh or click, because the project services it stores are used without null checks.
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Navigation
Imports DControls
Imports V3D
Imports V3D.Features

Public Class ctrFaderFeatureControl

    ''' <summary>
    ''' Chooses both how GetFaderValue formats the label and how lblFaderValue_DoubleClick parses
    ''' typed input: percent of the feature range, 0 to 255 DMX, or two-digit hex.
    ''' </summary>
    Private Enum ValueDisplayType
        percent
        Dmx
        hex
    End Enum

    ''' <summary>
    ''' Set only by InitOneTime; together with the next two fields it is used by every refresh and
    ''' fade path.
    ''' </summary>
    Private m_tprogrammerTools As TProgrammerTools
    Private m_tchaseManager As TChaseManager
    Private m_tfadeMath As TFadeMath
    ''' <summary>
    ''' Every selected DMX source; each fade loop walks this list in order, and the scroll panorama
    ''' factors are matched to it by position.
    ''' </summary>
    Private m_SelectedFunctions As New List(Of TSource_DMX)
    ''' <summary>
    ''' Distinct features across the selection; refreshGroupView makes one BGV1 button for each
    ''' entry.
    ''' </summary>
    Private m_UniqueFeatureList As New List(Of TBaseFeature)

    ''' <summary>
    ''' Feature the fader drives, matched in every function by IdentifyKey; set by
    ''' SelectMyActuallFeature, ChangeFeature or the double-click RAW switch.
    ''' </summary>
    Private m_CurrentFeature As TBaseFeature
    ''' <summary>
    ''' fe_min, fe_max and fe_unit are copied from m_CurrentFeature and are not updated while it is
    ''' Nothing, so the label then keeps the previous range; before any feature they are 0 to 100
    ''' "%".
    ''' </summary>
    Private fe_min As Single = 0
    Private fe_max As Single = 100
    Private fe_unit As String = "%"
    ''' <summary>
    ''' Function of the first selected source; its programmer value decides which feature button is
    ''' shown as selected.
    ''' </summary>
    Private m_SelectedFunction As TFixtureFunction
    ''' <summary>
    ''' Fan shape passed to CreatePanorama on each scroll; the fan buttons and btnReset_Click set
    ''' it.
    ''' </summary>
    Private m_panoramaTypes As PanoramaTypes = PanoramaTypes.Mono
    Private m_panoramaCount As Integer = 1
    Private m_panoramaWingsCount As Integer = 1
    Private ReadOnly image_Marker As Image = My.Resources.Marker16

    Private contextMenu As BarManager
    Private popupMenu_FeatureFunctionsList As PopupMenu
    Private barButtonItem_fsItem1 As BarButtonItem
    Private barButtonItem_fsItem2 As BarButtonItem
    Private barButtonItem_fsItem3 As BarButtonItem
    Private m_ActualValueTypes As ValueDisplayType = ValueDisplayType.percent

    ''' <summary>
    ''' Subscribing to RefreshProgrammerPage lets scrolls raised by other senders redraw this panel.
    ''' </summary>
    Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Translator.TranslateControl(Me)
        AddHandler V3D.TEvent.RefreshProgrammerPage, AddressOf RefreshProgrammerPage
    End Sub

    ''' <summary>
    ''' Stores the project's programmer tools, chase manager and fade math for all later calls.
    ''' </summary>
    Public Sub InitOneTime(ByVal Project As TProject)
        m_tprogrammerTools = Project.ProgrammerTools
        m_tchaseManager = Project.ChaseManager
        m_tfadeMath = Project.FadeMath
    End Sub

    ''' <summary>
    ''' Each value-type button sets the mode and button caption, closes the flyout and runs a full
    ''' refresh so the label is re-rendered in the new format.
    ''' </summary>
    Private Sub btnValueType_Percent_Click(sender As Object, e As EventArgs) Handles btnValueType_Percent.Click
        m_ActualValueTypes = ValueDisplayType.percent
        btnValueType.Text = "%"
        FlyoutPanel2.HideBeakForm()
        OnProgrammerSelectionChangedRefresh()
    End Sub

    Private Sub btnValueType_DMX_Click(sender As Object, e As EventArgs) Handles btnValueType_DMX.Click
        m_ActualValueTypes = ValueDisplayType.Dmx
        btnValueType.Text = "DMX"
        FlyoutPanel2.HideBeakForm()
        OnProgrammerSelectionChangedRefresh()
    End Sub

    Private Sub btnValueType_Hex_Click(sender As Object, e As EventArgs) Handles btnValueType_Hex.Click
        m_ActualValueTypes = ValueDisplayType.hex
        btnValueType.Text = "HEX"
        FlyoutPanel2.HideBeakForm()
        OnProgrammerSelectionChangedRefresh()
    End Sub

    Private Sub barButtonItem1_ItemClick(sender As Object, e As ItemClickEventArgs)
    End Sub

    Private Sub barButtonItem2_ItemClick(sender As Object, e As ItemClickEventArgs)
    End Sub

    Private Sub barButtonItem3_ItemClick(sender As Object, e As ItemClickEventArgs)
    End Sub

    ''' <summary>
    ''' Ignores events this control raised itself, since VF1_ScrollFader raises with Me and has
    ''' already set the fader bars and label.
    ''' </summary>
    Private Sub RefreshProgrammerPage(ByVal sender As Object)
        If Not (sender Is Me) Then Me.OnProgrammerSelectionChangedRefresh()
    End Sub

    ''' <summary>
    ''' Empties the selection but reuses the list objects; with no functions DrawFaderBars sets
    ''' empty fader values and refreshGroupView clears the buttons.
    ''' </summary>
    Public Sub Reset()
        If m_SelectedFunctions Is Nothing Then m_SelectedFunctions = New List(Of TSource_DMX)
        m_SelectedFunctions.Clear()
        If m_UniqueFeatureList Is Nothing Then m_UniqueFeatureList = New List(Of TBaseFeature)
        m_UniqueFeatureList.Clear()
        m_SelectedFunction = Nothing
        UpdateFeatureInfoToolTip()
        DrawFaderBars()
        refreshGroupView()
    End Sub

    ''' <summary>
    ''' Keeps the caller's lists, not copies; each new selection also resets wings, blocks and fan
    ''' type through btnReset_Click before the refresh.
    ''' </summary>
    Public Sub OnSelectionChange(ByVal AllSelectedFunctions As List(Of TSource_DMX), ByVal UniqueFeatureTypeList As List(Of TBaseFeature))
        m_SelectedFunctions = AllSelectedFunctions
        m_UniqueFeatureList = UniqueFeatureTypeList
        If m_SelectedFunctions IsNot Nothing AndAlso m_SelectedFunctions.Count > 0 Then
            m_SelectedFunction = m_SelectedFunctions(0).Function
        Else
            m_SelectedFunction = Nothing
        End If
        btnReset_Click(btnReset, Nothing)
        OnProgrammerSelectionChangedRefresh()
    End Sub

#Region "Grid"

    ''' <summary>
    ''' Each button's Tag holds its feature, which the selection and highlight code reads back; only
    ''' wheel-slot and color-macro features get a 16x16 image.
    ''' </summary>
    Private Sub refreshGroupView()
        If m_UniqueFeatureList IsNot Nothing Then
            BGV1.Items.Clear()
            BGV1.ButtonHeight = 36
            For Each bf As TBaseFeature In m_UniqueFeatureList
                Dim new_BGI As New ButtonGroupItem With {
                .Tag = bf,
                .Text = bf.Text
                }
                If TypeOf bf Is TFeature_WheelSlotSelect Then
                    Dim hF As TFeature_WheelSlotSelect = bf
                    new_BGI.Image = hF.GetMyFeatureImage(16, 16)
                ElseIf TypeOf bf Is TFeature_ColorMacro Then
                    Dim hF As TFeature_ColorMacro = bf
                    new_BGI.Image = hF.GetMyFeatureImage(16, 16)
                End If
                BGV1.Items.Add(new_BGI)
            Next
            ' Leaves no button selected; SelectMyActuallFeature chooses one afterwards.
            BGV1.SelectedIndex = -1
            BGV1.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' The refresh is skipped only when the selection list is Nothing; an empty list still
    ''' refreshes.
    ''' </summary>
    Private Sub OnProgrammerSelectionChangedRefresh()
        If m_SelectedFunctions IsNot Nothing Then
            DoOnProgrammerSelectionChangedRefresh()
        End If
    End Sub

    ''' <summary>
    ''' The order matters: buttons must exist before SelectMyActuallFeature searches them, and
    ''' m_CurrentFeature must be set before the label reads its range.
    ''' </summary>
    Private Sub DoOnProgrammerSelectionChangedRefresh()
        'refresh Features
        refreshGroupView()
        'Find LoadedFeature to mark Button
        SelectMyActuallFeature()
        UpdateFeatureInfoToolTip()
        DrawFaderBars()
        lblFaderValue.Visible = True


    End Sub

    ''' <summary>
    ''' Reads the center value of the first function in the programmer chase and finds the feature
    ''' whose range contains it.
    ''' </summary>
    Private Sub SelectMyActuallFeature()
        If m_SelectedFunction IsNot Nothing Then
            Dim atValue As Single = m_tprogrammerTools.GetProgrammerChase().GetProgrammerValue(m_SelectedFunction.Source).ChannelValue.Center
            Dim FoundFeature As TBaseFeature = GetFeatureForThisValue(atValue)
            m_CurrentFeature = FoundFeature
            If m_CurrentFeature IsNot Nothing Then
                For Each bgi As ButtonGroupItem In BGV1.Items
                    Dim bFeature As TBaseFeature = bgi.Tag
                    ' Match by IdentifyKey, because button tags come from the unique list while
                    ' the found feature belongs to the function's own VisibleFeatures.
                    If bFeature.IdentifyKey = FoundFeature.IdentifyKey Then
                        Dim index As Integer = BGV1.Items.IndexOf(bgi)
                        BGV1.SelectedIndex = index
                        Exit For
                    End If
                Next
            Else
                BGV1.SelectedIndex = -1
            End If
            BGV1.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Unlike SelectMyActuallFeature, this can highlight several buttons: every feature whose
    ''' converted value lies in 0..1; it repaints only when some highlight changed.
    ''' </summary>
    Private Sub MarkActuallValue()
        If m_SelectedFunction IsNot Nothing Then
            Dim atValue As Single = m_tprogrammerTools.GetProgrammerChase().GetProgrammerValue(m_SelectedFunction.Source).ChannelValue.Center
            Dim hasChanged As Boolean = False
            For Each bgi As ButtonGroupItem In BGV1.Items
                Dim bFeature As TBaseFeature = bgi.Tag
                Dim centerValue As Single = bFeature.Conv_RAW_To_FeatureValue(atValue)
                If centerValue >= 0 And centerValue <= 1 Then
                    If bgi.HighLighted = False Then
                        bgi.HighLighted = True
                        hasChanged = True
                    End If
                Else
                    If bgi.HighLighted = True Then
                        bgi.HighLighted = False
                        hasChanged = True
                    End If
                End If
            Next

            If hasChanged Then BGV1.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Builds one bar per function: RAW features show the raw value directly, while other features
    ''' convert it with the feature found among the first function's features.
    ''' </summary>
    Private Sub DrawFaderBars()
        Dim ProgrammerChase As TChase = m_tprogrammerTools.GetProgrammerChase()
        Dim faderValues As New List(Of Single)
        For Each itm As TSource_DMX In m_SelectedFunctions
            Dim atValue As Single = ProgrammerChase.GetProgrammerValue(itm).ChannelValue.Center
            If Not (TypeOf (itm.CurrentFeature) Is TFeature_RAW) Then
                Dim myFeature As TBaseFeature = GetFeatureForThisValue(atValue)
                ' When no feature range holds the value nothing is added, so VF1 can get fewer
                ' values than there are functions.
                If myFeature IsNot Nothing Then
                    faderValues.Add(myFeature.Conv_RAW_To_FeatureValue(atValue))
                End If
            Else
                faderValues.Add(atValue)
            End If
        Next
        VF1.Values = faderValues
    End Sub

    ''' <summary>
    ''' The label shows the first and last fader values, as one text when they are equal or as
    ''' "a...b", e.g. 0.2 and 0.8 in percent mode give "20%...80%"; no values give the text for 0.
    ''' </summary>
    Private Sub UpdateFeatureInfoToolTip()
        If Me.m_CurrentFeature IsNot Nothing Then
            fe_min = m_CurrentFeature.Logical_Min
            fe_max = m_CurrentFeature.Logical_Max
            fe_unit = m_CurrentFeature.Logical_Unit
        End If
        Dim faderValues As List(Of Single) = VF1.Values
        Dim fa1 As Single = 0
        Dim fa2 As Single = 0


        If faderValues.Count > 0 Then
            fa1 = faderValues(0)
            fa2 = faderValues(faderValues.Count - 1)
        End If

        If fa1 = fa2 Then
            Dim fs1 As String = GetFaderValue(m_CurrentFeature, fe_min, fe_max, fa1, fe_unit)
            lblFaderValue.Text = fs1
        Else
            Dim fs1 As String = GetFaderValue(m_CurrentFeature, fe_min, fe_max, fa1, fe_unit)
            Dim fs2 As String = GetFaderValue(m_CurrentFeature, fe_min, fe_max, fa2, fe_unit)
            lblFaderValue.Text = fs1 & "..." & fs2
        End If


    End Sub

    ''' <summary>
    ''' In percent mode min, max and the passed unit are ignored and the result is value times 100,
    ''' rounded. DMX and hex convert back to raw 0..1 through the feature and scale by 255. With no
    ''' feature in those modes only the unit is returned.
    ''' </summary>
    Private Function GetFaderValue(f As TBaseFeature, ByVal min As Single, ByVal max As Single, ByVal value As Single, ByVal unit As String, Optional ByVal IgnoreValueType As Boolean = False) As String
        ' Only the IgnoreValueType text is scaled into the logical range. For example, min 0, max
        ' 100 and value 0.42 give 42.
        Dim tempRescale As Single = (max - min) * value + min
        Dim fs1 As String = ""
        If IgnoreValueType Then
            ' Int floors, so the rescaled value is cut to two decimals, e.g. 42.379 becomes 42.37.
            fs1 = (Int(tempRescale * 100) / 100).ToString(0)
            Return fs1
        End If

        If m_ActualValueTypes = ValueDisplayType.percent Then
            fs1 = Math.Round(value * 100)
            unit = "%"
        End If

        If m_ActualValueTypes = ValueDisplayType.Dmx Then
            If f IsNot Nothing Then
                tempRescale = f.Conv_FeatureValue_To_RAW(value)
                ' Math.Round rounds half to even, so raw 0.5 gives 255 times 0.5 = 127.5, shown as
                ' DMX 128.
                fs1 = Math.Round(255 * tempRescale)
                unit = ""
            End If
        End If

        If m_ActualValueTypes = ValueDisplayType.hex Then
            If f IsNot Nothing Then
                tempRescale = f.Conv_FeatureValue_To_RAW(value)
                ' Hex truncates instead of rounding, so the same raw 0.5 shows as 7F (127) while
                ' DMX mode shows 128.
                fs1 = CInt(Int(255.0 * tempRescale)).ToString("X2")
                unit = ""
            End If
        End If

        fs1 = fs1 & unit

        Return fs1
    End Function

    ''' <summary>
    ''' A clicked button applies its feature to every function, then notifies other views and
    ''' redraws.
    ''' </summary>
    Private Sub BGV1_OnChangeSelectedIndex(ByVal sender As Object, ByVal e As EventArgs) Handles BGV1.OnChangeSelectedIndex
        Dim bgi As ButtonGroupItem = Me.BGV1.Items(Me.BGV1.SelectedIndex)
        If bgi IsNot Nothing Then ChangeFeature(bgi.Tag)
        V3D.TEvent.Raise_UpdateProgrammerValues(Me)
        DrawFaderBars()
        UpdateFeatureInfoToolTip()
    End Sub

    ''' <summary>
    ''' Finds each function's own instance of the feature by IdentifyKey and fades non-RAW features
    ''' to a start value over one frame time. RAW features get no fade command: the feature becomes
    ''' the function's current one and is seeded with the initial programmer value.
    ''' </summary>
    Private Sub ChangeFeature(feature As TBaseFeature)
        Dim FeatureFadeCommands As New List(Of TFadeCommand)
        Dim FadeTime_s As Double = m_tfadeMath.FRAMETIME()
        m_CurrentFeature = feature
        For Each itm As TSource_DMX In m_SelectedFunctions

            Dim fe As TBaseFeature = itm.FindUniqueFeature(feature.IdentifyKey)
            If fe IsNot Nothing Then
                If Not (TypeOf (fe) Is TFeature_RAW) Then
                    ' Starts at the middle of the feature, but at 0 when the range starts at 0 and
                    ' spans under 100 logical units, e.g. 0..10 starts at 0 while 0..100 starts at
                    ' 0.5.
                    Dim dmxValue As Single = 0.5
                    If fe.Logical_Max - fe.Logical_Min < 100 And fe.Logical_Min = 0 Then
                        dmxValue = 0
                    End If

                    dmxValue = fe.Conv_FeatureValue_To_RAW(dmxValue)
                    FeatureFadeCommands.Add(New TFadeCommand(itm, TChaseChannel.FADE_VALUE_TYPES.FADE_VALUE_BY_DMX, dmxValue, FadeTime_s))
                Else
                    Dim currentDmx As Single = m_tprogrammerTools.GetInitialProgrammerValue(itm)
                    itm.CurrentFeature = fe
                    Dim rFeature As TFeature_RAW = fe
                    rFeature.SetValue(currentDmx)
                End If
            End If
        Next

        m_tprogrammerTools.Programmer_FadeTo(FeatureFadeCommands)
        V3D.TEvent.Raise_UpdateProgrammerValues(Me)
        DrawFaderBars()

        UpdateFeatureInfoToolTip()
        ' The tab marker is only set when at least one fade command was sent.
        If FeatureFadeCommands.Count > 0 Then SetFadeOutButtonMarker(True)
    End Sub

    ''' <summary>
    ''' Adds delta, weighted per function by a panorama factor, to each function's feature value
    ''' (0..1), clamps it and fades there over one frame time. The panorama list is built from the
    ''' fan type, wings, blocks and the function count.
    ''' </summary>
    Private Sub VF1_ScrollFader(List As Object, delta As Single) Handles VF1.ScrollFader
        If m_SelectedFunctions IsNot Nothing Then

            Dim FeatureFadeCommands As New List(Of TFadeCommand)
            Dim FadeTime_s As Double = m_tfadeMath.FRAMETIME()

            'Update Fixture
            Dim ProgrammerChase As TChase = m_tprogrammerTools.GetProgrammerChase()
            Dim faderValues As New List(Of Single)


            Dim ps As List(Of Single) = Core.Session.Project.SelectionManager.CreatePanorama(Me.m_panoramaTypes, CInt(ilWings.Value), CInt(IlBlocks.Value), Me.m_SelectedFunctions.Count, True, False)

            If m_CurrentFeature IsNot Nothing Then
                Dim iCounter As Integer = 0
                For Each itm As TSource_DMX In m_SelectedFunctions
                    Dim fe As TBaseFeature = itm.FindUniqueFeature(m_CurrentFeature.IdentifyKey)

                    If fe IsNot Nothing Then
                        Dim myDelta As Single = delta

                        ' aktuellen Wert auslesen
                        Dim atValue As Single = ProgrammerChase.GetProgrammerValue(itm).ChannelValue.Center
                        Dim CurrentValue As Single = atValue

                        CurrentValue = fe.Conv_RAW_To_FeatureValue(atValue)

                        ' A channel not yet in the programmer starts from its initial programmer
                        ' value, inverted when the feature's logical range runs backwards.
                        If Not ProgrammerChase.ContainsChannel(itm) Then
                            CurrentValue = m_tprogrammerTools.GetInitialProgrammerValue(itm)
                            If fe.Logical_Max < fe.Logical_Min Then CurrentValue = 1 - CurrentValue
                        End If

                        Dim PValue As Single = 1
                        Dim idx As Integer = iCounter
                        ' The counter advances only for functions that have the feature, so the
                        ' panorama index is the position among matching functions; missing indexes
                        ' use factor 1.
                        iCounter += 1
                        If idx >= 0 And idx <= ps.Count - 1 Then PValue = ps(idx)
                        ' Ctrl maps the factor from 0..1 to -1..1, e.g. 0.25 becomes -0.5, so part
                        ' of the fan moves the opposite way; Shift overrides both with factor 1.
                        If My.Computer.Keyboard.CtrlKeyDown Then PValue = PValue * 2 - 1
                        If My.Computer.Keyboard.ShiftKeyDown Then PValue = 1
                        ' Example: value 0.4, delta 0.1 and factor 0.5 give 0.45.
                        CurrentValue = CurrentValue + myDelta * PValue

                        CurrentValue = Math.Min(CurrentValue, 1)
                        CurrentValue = Math.Max(CurrentValue, 0)

                        atValue = fe.Conv_FeatureValue_To_RAW(CurrentValue)
                        FeatureFadeCommands.Add(New TFadeCommand(itm, TChaseChannel.FADE_VALUE_TYPES.FADE_VALUE_BY_DMX, atValue, FadeTime_s))

                        AddCurrentFunctionToFeaturefaderList(faderValues, fe, CurrentValue)
                    End If
                Next
            End If

            m_tprogrammerTools.Programmer_FadeTo(FeatureFadeCommands)
            'Update FaderBars
            V3D.TEvent.Raise_RefreshProgrammerPage(Me)
            VF1.Values = faderValues
            UpdateFeatureInfoToolTip()
            If FeatureFadeCommands.Count > 0 Then SetFadeOutButtonMarker(True)
        End If
    End Sub

    ''' <summary>
    ''' Converts a feature-based value to logical units and then to a fraction of the logical span,
    ''' e.g. min 0, max 360 and logical 90 give 0.25; a zero span adds nothing.
    ''' </summary>
    Private Sub AddCurrentFunctionToFeaturefaderList(ByRef faderValues As List(Of Single), fe As TBaseFeature, ByVal value_feature_based As Single)

        Dim value_logical_based As Single = fe.Conv_FeatureValue_To_LogicalValue(value_feature_based)

        Dim max_log As Single = fe.Logical_Max - fe.Logical_Min

        If max_log = 0 Then
            Exit Sub
        End If

        'Berechnung des Prozents im featureCount
        Dim proz_Value As Single = 1 / max_log * (value_logical_based - fe.Logical_Min)

        faderValues.Add(proz_Value)
    End Sub

    ''' <summary>
    ''' Lets outside code open the value input as if the label were double-clicked.
    ''' </summary>
    Public Sub ExternDoubleClickOnFaderLabel()
        lblFaderValue_DoubleClick(lblFaderValue, Nothing)
    End Sub

    ''' <summary>
    ''' Lets outside code move the fader by delta through the same path as a scroll.
    ''' </summary>
    Public Sub ExternChangeValue(ByVal delta As Single)
        VF1_ScrollFader(VF1, delta)
    End Sub

    ''' <summary>
    ''' In DMX or hex mode a non-RAW current feature is replaced by a TFeature_RAW built from the
    ''' first function, so typed values address raw channel values.
    ''' </summary>
    Private Sub lblFaderValue_DoubleClick(sender As Object, e As EventArgs) Handles lblFaderValue.DoubleClick
        If m_CurrentFeature IsNot Nothing Then
            Dim IsRAWFeature As Boolean = False
            If TypeOf (m_CurrentFeature) Is TFeature_RAW Then
                IsRAWFeature = True
            ElseIf m_ActualValueTypes = ValueDisplayType.Dmx Or m_ActualValueTypes = ValueDisplayType.hex Then
                m_CurrentFeature = New TFeature_RAW(Me.m_SelectedFunctions(0))
                IsRAWFeature = True
            End If

            If m_ActualValueTypes = ValueDisplayType.Dmx And IsRAWFeature = False Then
                MsgBox("Select RAW Feature")
                Return
            End If

            If m_ActualValueTypes = ValueDisplayType.hex And IsRAWFeature = False Then
                MsgBox("Select RAW Feature")
                Return
            End If

            Dim msgTitel As String = "please insert "
            If m_ActualValueTypes = ValueDisplayType.percent Then msgTitel = msgTitel & "percent value (0-100%)"
            If m_ActualValueTypes = ValueDisplayType.Dmx Then msgTitel = msgTitel & "dmx value (0-255)"
            If m_ActualValueTypes = ValueDisplayType.hex Then msgTitel = msgTitel & "hex value (00 - ff)"

            ' The default text comes from the label: hex keeps the part before the first period,
            ' e.g. "14...50" gives "14"; other modes take Val's leading number, e.g. "20%...80%"
            ' gives 20.
            Dim info As String = InputBox(msgTitel, "Value Input", If(m_ActualValueTypes = ValueDisplayType.hex, lblFaderValue.Text.Split("."c)(0), CStr(Val(lblFaderValue.Text))))

            ' Cancel or empty input sends nothing; DMX and percent also need numeric input, while
            ' hex is checked when parsed.
            If info = "" Then Exit Sub
            If m_ActualValueTypes <> ValueDisplayType.hex AndAlso Not IsNumeric(info) Then Exit Sub


            'Jetzt Dmx oder % senden
            Dim FeatureFadeCommands As New List(Of TFadeCommand)
            Dim faderValues As New List(Of Single)
            Dim FadeTime_s As Double = m_tfadeMath.FRAMETIME()

            For Each itm As TSource_DMX In m_SelectedFunctions
                Dim fe As TBaseFeature = itm.FindUniqueFeature(m_CurrentFeature.IdentifyKey)
                If fe IsNot Nothing Then
                    Dim CalculatedDmxValue As Single = 0
                    Dim CurrentValue As Single = 0


                    ' Each mode yields a raw value for the fade and a feature value for the bars,
                    ' e.g. 150% clamps to 1, DMX 300 clamps to 1 and hex "1FF" (511) clamps to
                    ' 255.
                    Select Case m_ActualValueTypes
                        Case ValueDisplayType.percent
                            If IsNumeric(info) Then
                                CurrentValue = info
                                If CurrentValue > 100 Then CurrentValue = 100
                                If CurrentValue < 0 Then CurrentValue = 0
                                CurrentValue = CurrentValue / 100
                                Math.Max(CurrentValue, 0)
                                Math.Min(CurrentValue, 1)
                                CalculatedDmxValue = fe.Conv_FeatureValue_To_RAW(CurrentValue)
                            End If
                            Exit Select

                        Case ValueDisplayType.Dmx
                            If IsNumeric(info) Then
                                CalculatedDmxValue = info
                                CalculatedDmxValue = (CalculatedDmxValue) / 255
                                If CalculatedDmxValue > 1 Then CalculatedDmxValue = 1
                                If CalculatedDmxValue < 0 Then CalculatedDmxValue = 0
                                CurrentValue = fe.Conv_RAW_To_FeatureValue(CalculatedDmxValue)
                                Math.Max(CurrentValue, 0)
                                Math.Min(CurrentValue, 1)
                            End If
                            Exit Select

                        Case ValueDisplayType.hex
                            Dim fi As Integer
                            Try
                                ' A parse failure leaves the sub before Programmer_FadeTo runs, so
                                ' no function gets a command.
                                fi = Convert.ToInt32(info, 16)
                            Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is OverflowException OrElse TypeOf ex Is ArgumentException
                                Exit Sub
                            End Try
                            If fi > 255 Then fi = 255
                            If fi < 0 Then fi = 0
                            CalculatedDmxValue = fi / 255
                            CurrentValue = fe.Conv_RAW_To_FeatureValue(CalculatedDmxValue)
                            Math.Max(CurrentValue, 0)
                            Math.Min(CurrentValue, 1)
                    End Select

                    FeatureFadeCommands.Add(New TFadeCommand(itm, TChaseChannel.FADE_VALUE_TYPES.FADE_VALUE_BY_DMX, CalculatedDmxValue, FadeTime_s))
                    ' The bar value is computed with m_CurrentFeature, not the function's own
                    ' feature instance.
                    AddCurrentFunctionToFeaturefaderList(faderValues, m_CurrentFeature, CurrentValue)
                End If
            Next

            m_tprogrammerTools.Programmer_FadeTo(FeatureFadeCommands)
            m_tfadeMath.WaitOneLoop()
            V3D.TEvent.Raise_UpdateProgrammerValues(Me)
            VF1.Values = faderValues
            UpdateFeatureInfoToolTip()
            ' The button selection is updated, since the typed value may fall into another
            ' feature's range.
            SelectMyActuallFeature()
        End If
    End Sub

#End Region


#Region "Arrayer"

    ''' <summary>
    ''' Returns the first non-RAW visible feature of the first selected function whose range holds
    ''' the raw value, so VisibleFeatures order decides between overlapping ranges; Nothing when
    ''' none fits.
    ''' </summary>
    Private Function GetFeatureForThisValue(ByVal atValue As Single) As TBaseFeature
        For Each feature As TBaseFeature In m_SelectedFunction.Source.VisibleFeatures
            If Not (TypeOf (feature) Is TFeature_RAW) Then
                Dim ct As Single = feature.Conv_RAW_To_FeatureValue(atValue)
                If ct >= 0 And ct <= 1 Then
                    Return feature
                End If
            End If
        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' Clears every button highlight and repaints.
    ''' </summary>
    Private Sub DeHighlightFeature()
        For Each bgi As ButtonGroupItem In BGV1.Items
            bgi.HighLighted = False
        Next
        BGV1.Invalidate()
    End Sub

    ''' <summary>
    ''' Each preset button sets a fixed fraction, btn0 leaving 0; the fraction is scaled per
    ''' function by its ArrangerValue and faded over one frame time.
    ''' </summary>
    Private Sub ArrangerClick(ByVal sender As Object, ByVal e As EventArgs) Handles btn100.Click, btn75.Click, btn50.Click, btn25.Click, btn0.Click
        If m_SelectedFunctions IsNot Nothing Then
            Dim atValue As Single = 0
            If sender Is btn50 Then atValue = 0.5019608
            If sender Is btn100 Then atValue = 1.0
            If sender Is btn25 Then atValue = 0.2509804
            If sender Is btn75 Then atValue = 0.7529412

            Dim FeatureFadeCommands As New List(Of TFadeCommand)
            Dim FadeTime_s As Double = m_tfadeMath.FRAMETIME()

            'Update Fixture
            Dim ProgrammerChase As TChase = m_tprogrammerTools.GetProgrammerChase()
            Dim faderValues As New List(Of Single)
            If m_CurrentFeature IsNot Nothing Then

                For Each itm As TSource_DMX In m_SelectedFunctions
                    Dim FeatureIndex As TBaseFeature = itm.FindUniqueFeature(m_CurrentFeature.IdentifyKey)

                    If FeatureIndex IsNot Nothing Then
                        ' aktuellen Wert auslesen
                        Dim atProgrammerValue As Single = ProgrammerChase.GetProgrammerValue(itm).ChannelValue.Center
                        Dim CurrentValue As Single = atProgrammerValue

                        CurrentValue = FeatureIndex.Conv_RAW_To_FeatureValue(atProgrammerValue)

                        If Not ProgrammerChase.ContainsChannel(itm) Then
                            CurrentValue = m_tprogrammerTools.GetInitialProgrammerValue(itm)
                            If FeatureIndex.Logical_Max < FeatureIndex.Logical_Min Then CurrentValue = 1 - CurrentValue
                        End If

                        ' The target depends only on the button and ArrangerValue, e.g. btn100
                        ' with ArrangerValue 0.8 gives 0.8, clamped to 0..1.
                        CurrentValue = atValue * itm.Function.ArrangerValue
                        CurrentValue = Math.Min(CurrentValue, 1)
                        CurrentValue = Math.Max(CurrentValue, 0)
                        atProgrammerValue = FeatureIndex.Conv_FeatureValue_To_RAW(CurrentValue)
                        FeatureFadeCommands.Add(New TFadeCommand(itm, TChaseChannel.FADE_VALUE_TYPES.FADE_VALUE_BY_DMX, atProgrammerValue, FadeTime_s))
                        AddCurrentFunctionToFeaturefaderList(faderValues, FeatureIndex, CurrentValue)
                    End If
                Next
            End If

            m_tprogrammerTools.Programmer_FadeTo(FeatureFadeCommands)
            'Update FaderBars
            m_tfadeMath.WaitOneLoop()
            V3D.TEvent.Raise_UpdateProgrammerValues(Me)
            VF1.Values = faderValues
            UpdateFeatureInfoToolTip()
        End If
    End Sub

    ''' <summary>
    ''' Me.Parent must be a TabNavigationPage; the marker image shows that programmer values were
    ''' faded from this page.
    ''' </summary>
    Private Sub SetFadeOutButtonMarker(ByVal PositiveFadeOut As Boolean)
        Dim tab As TabNavigationPage = Me.Parent
        tab.ItemShowMode = ItemShowMode.ImageAndText
        If PositiveFadeOut Then
            tab.Image = image_Marker
            tab.Refresh()
        Else
            tab.Image = Nothing
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Opens the fan flyout only when it is not already showing.
    ''' </summary>
    Private Sub btnFan_Click(sender As Object, e As EventArgs) Handles btnFan.Click
        If FlyoutPanel1.FlyoutPanelState.IsActive = False Then FlyoutPanel1.ShowBeakForm()
    End Sub

    ''' <summary>
    ''' Opens the value-type flyout only when it is not already showing.
    ''' </summary>
    Private Sub btnValueTypeR_Click(sender As Object, e As EventArgs) Handles btnValueType.Click
        If FlyoutPanel2.FlyoutPanelState.IsActive = False Then FlyoutPanel2.ShowBeakForm()
    End Sub

    Private Sub ilWings_AfterChangeValue(sender As Object) Handles ilWings.AfterChangeValue

    End Sub

    Private Sub IlBlocks_AfterChangeValue(sender As Object) Handles IlBlocks.AfterChangeValue

    End Sub

    ''' <summary>
    ''' Each fan button sets the panorama type and a caption glyph; the type takes effect on the
    ''' next scroll.
    ''' </summary>
    Private Sub btnFanNone_Click(sender As Object, e As EventArgs) Handles btnFanNone.Click
        m_panoramaTypes = PanoramaTypes.Mono
        btnFan.Text = "|"
    End Sub

    Private Sub btnFanLR_Click(sender As Object, e As EventArgs) Handles btnFanLR.Click
        m_panoramaTypes = PanoramaTypes.Wings_Increase
        btnFan.Text = "\"
    End Sub

    Private Sub btnFanRL_Click(sender As Object, e As EventArgs) Handles btnFanRL.Click
        m_panoramaTypes = PanoramaTypes.Wings_Decrease
        btnFan.Text = "/"
    End Sub

    Private Sub btnFANIO_Click(sender As Object, e As EventArgs) Handles btnFANIO.Click
        m_panoramaTypes = PanoramaTypes.Bock_Out
        btnFan.Text = ">"
    End Sub

    Private Sub btnFanOI_Click(sender As Object, e As EventArgs) Handles btnFanOI.Click
        m_panoramaTypes = PanoramaTypes.Blocke_In
        btnFan.Text = "<"
    End Sub

    ''' <summary>
    ''' Restores one wing, one block and Mono fan; OnSelectionChange also calls this for each new
    ''' selection.
    ''' </summary>
    Private Sub btnReset_Click(sender As Object, e As EventArgs) Handles btnReset.Click
        ilWings.Value = 1
        IlBlocks.Value = 1
        m_panoramaTypes = PanoramaTypes.Mono
        btnFan.Text = "FAN"
    End Sub
End Class
