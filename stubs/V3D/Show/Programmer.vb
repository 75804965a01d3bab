' Plain stand-in for the engine's programmer: the programmer chase that holds a value per DMX
' source, the fade commands that set it, the fade loop's timing, and the DMX output buffer that
' the programmer writes and the DMX output screens read. Fades are applied at once; nothing is
' sent to a device.
Imports System.Drawing
Imports V3D.Objects

Namespace V3D

    ''' <summary>The value of one channel in a chase or scene: a level and, when an effect runs, its modulation.</summary>
    Public Class TChannelValue
        Public Property Center As Single
        Public Property Effect As TFXBase
        Public Property FXTypeGUID As Guid
        Public Property Offset As Single
        Public Property Phase As Single
        Public Property RealPhase As Single
        Public Property Rate As Single
        Public Property Speed As Single
        Public Property Width As Single = 1

        ''' <summary>The lowest value the channel reaches (the level when no effect runs).</summary>
        Public Function GetLow() As Single
            If Effect Is Nothing Then Return Center
            Return Math.Max(0.0F, Center - Width / 2)
        End Function

        Public Function GetHi() As Single
            If Effect Is Nothing Then Return Center
            Return Math.Min(1.0F, Center + Width / 2)
        End Function

        ''' <summary>A copy with its own copy of the effect, so later edits of either leave the other as it was.</summary>
        Public Function Clone() As TChannelValue
            Dim c As TChannelValue = CType(MemberwiseClone(), TChannelValue)
            If Effect IsNot Nothing Then c.Effect = Effect.Clone(True)
            Return c
        End Function
    End Class

    ''' <summary>A channel held by a chase.</summary>
    Partial Public Class TFadeItem
        Public Property ChannelValue As New TChannelValue
        Public Property CanStore As Boolean = True

        Public ReadOnly Property GetResultValue As Single
            Get
                Return ChannelValue.Center
            End Get
        End Property
    End Class

    Partial Public Class TChaseChannel
    End Class

    Partial Public Class TChaseManager
    End Class

    ''' <summary>A set of channel values; the programmer keeps its values in one.</summary>
    Partial Public Class TChase
        Private ReadOnly _items As New Dictionary(Of TSource_DMX, TFadeItem)

        Friend ReadOnly Property Items As Dictionary(Of TSource_DMX, TFadeItem)
            Get
                Return _items
            End Get
        End Property

        Public Function ContainsChannel(source As TSource_DMX) As Boolean
            Return source IsNot Nothing AndAlso _items.ContainsKey(source)
        End Function

        Public Function ContainsChannels() As Boolean
            Return _items.Count > 0
        End Function

        ''' <summary>The channel's value; an empty item when the chase does not hold the channel.</summary>
        Public Function GetProgrammerValue(source As TSource_DMX) As TFadeItem
            Dim item As TFadeItem = Nothing
            If source IsNot Nothing AndAlso _items.TryGetValue(source, item) Then Return item
            Return New TFadeItem
        End Function

        Friend Function GetOrAdd(source As TSource_DMX) As TFadeItem
            Dim item As TFadeItem = Nothing
            If Not _items.TryGetValue(source, item) Then
                item = New TFadeItem
                _items(source) = item
            End If
            Return item
        End Function

        Public Function GetChannelCanStore(source As TSource_DMX) As Boolean
            Return ContainsChannel(source) AndAlso _items(source).CanStore
        End Function

        Public Function GetEffect(source As TSource_DMX) As TFXBase
            If Not ContainsChannel(source) Then Return Nothing
            Return _items(source).ChannelValue.Effect
        End Function

        Public Sub SynchonizeEffect()
            For Each item As TFadeItem In _items.Values
                item.ChannelValue.RealPhase = item.ChannelValue.Phase
            Next
        End Sub
    End Class

    ''' <summary>One change of a channel in the programmer: a value of a kind, or an effect.</summary>
    Partial Public Class TFadeCommand
        Public ReadOnly Property Source As TSource_DMX
        Public ReadOnly Property ValueType As TChaseChannel.FADE_VALUE_TYPES
        Public ReadOnly Property Value As Single
        Public ReadOnly Property Effect As TFXBase
        Public ReadOnly Property FadeTime As Double
        Public ReadOnly Property Delay As Double
        Public ReadOnly Property CanStore As Boolean = True

        Public Sub New(source As TSource_DMX, valueType As TChaseChannel.FADE_VALUE_TYPES, value As Single, fadeTime As Double)
            Me.Source = source
            Me.ValueType = valueType
            Me.Value = value
            Me.FadeTime = fadeTime
        End Sub

        Public Sub New(source As TSource_DMX, valueType As TChaseChannel.FADE_VALUE_TYPES, value As Single, fadeTime As Double, delay As Double, canStore As Boolean)
            Me.New(source, valueType, value, fadeTime)
            Me.Delay = delay
            Me.CanStore = canStore
        End Sub

        Public Sub New(source As TSource_DMX, effect As TFXBase, fadeTime As Double, delay As Double, canStore As Boolean)
            Me.Source = source
            Me.ValueType = TChaseChannel.FADE_VALUE_TYPES.Effect
            Me.Effect = effect
            Me.FadeTime = fadeTime
            Me.Delay = delay
            Me.CanStore = canStore
        End Sub

        ''' <summary>Writes the command into a channel value.</summary>
        Friend Sub ApplyTo(cv As TChannelValue)
            Select Case ValueType
                Case TChaseChannel.FADE_VALUE_TYPES.Effect
                    If Effect IsNot Nothing Then
                        cv.Effect = Effect
                        cv.FXTypeGUID = Effect.GUID
                    Else
                        cv.Center = Value
                    End If
                Case TChaseChannel.FADE_VALUE_TYPES.OFFSET
                    cv.Offset = Value
                Case TChaseChannel.FADE_VALUE_TYPES.Phase, TChaseChannel.FADE_VALUE_TYPES.Winkel
                    cv.Phase = Value
                    cv.RealPhase = Value
                Case TChaseChannel.FADE_VALUE_TYPES.PHASE_PANORAMA, TChaseChannel.FADE_VALUE_TYPES.PhasePanorama,
                     TChaseChannel.FADE_VALUE_TYPES.PHASE_WITH_OFFSET
                    ' The phase scaled by the sub fixture's panorama: the phase the effect runs with.
                    cv.RealPhase = Value
                Case TChaseChannel.FADE_VALUE_TYPES.SPEED, TChaseChannel.FADE_VALUE_TYPES.MoveSpeed
                    cv.Speed = Value
                Case TChaseChannel.FADE_VALUE_TYPES.Rate, TChaseChannel.FADE_VALUE_TYPES.SPEED_TYPE
                    cv.Rate = Value
                Case TChaseChannel.FADE_VALUE_TYPES.Width, TChaseChannel.FADE_VALUE_TYPES.Length, TChaseChannel.FADE_VALUE_TYPES.FEATURE_RANGE
                    ' The span of the level the effect swings over; the effect's own width is set by the effect tools.
                    cv.Width = Value
                Case TChaseChannel.FADE_VALUE_TYPES.CUTLEFT, TChaseChannel.FADE_VALUE_TYPES.CUT_LEFT
                    If cv.Effect IsNot Nothing Then cv.Effect.CutLeft = Value
                Case TChaseChannel.FADE_VALUE_TYPES.CUTRIGHT, TChaseChannel.FADE_VALUE_TYPES.CUT_RIGHT
                    If cv.Effect IsNot Nothing Then cv.Effect.CutRight = Value
                Case TChaseChannel.FADE_VALUE_TYPES.EFFECT_COUNT, TChaseChannel.FADE_VALUE_TYPES.EffectCount, TChaseChannel.FADE_VALUE_TYPES.QUANTITY
                    If cv.Effect IsNot Nothing Then cv.Effect.EffectCount = CInt(Value)
                Case TChaseChannel.FADE_VALUE_TYPES.STATE, TChaseChannel.FADE_VALUE_TYPES.FX_ACTIVE, TChaseChannel.FADE_VALUE_TYPES.FX_MIN,
                     TChaseChannel.FADE_VALUE_TYPES.FX_MAX, TChaseChannel.FADE_VALUE_TYPES.RecreateEffect, TChaseChannel.FADE_VALUE_TYPES.DefSound,
                     TChaseChannel.FADE_VALUE_TYPES.SoftOnOff, TChaseChannel.FADE_VALUE_TYPES.SoftOnOffTime, TChaseChannel.FADE_VALUE_TYPES.FADE_IN,
                     TChaseChannel.FADE_VALUE_TYPES.FADE_OUT, TChaseChannel.FADE_VALUE_TYPES.Off_100, TChaseChannel.FADE_VALUE_TYPES.Min,
                     TChaseChannel.FADE_VALUE_TYPES.Max
                    ' Effect run settings: nothing runs here, so they change no value.
                Case Else
                    ' FADE_VALUE_BY_DMX, LEVEL, INSTANTPROGRAMMER, Modify, FEATURE_VALUE: the channel level.
                    cv.Center = Math.Max(0.0F, Math.Min(1.0F, Value))
            End Select
        End Sub
    End Class

    ''' <summary>The timing of the engine's fade loop. The stand-in has no loop; a loop is one frame at 30 frames per second.</summary>
    Partial Public Class TFadeMath
        Public ReadOnly Property FramesPerSecond As Single
            Get
                Return 30
            End Get
        End Property

        Public Function FRAMETIME() As Double
            Return 1.0 / FramesPerSecond
        End Function

        Public ReadOnly Property DebuggerInfo As Object
            Get
                Return New With {.FramesPerSecond = FramesPerSecond, .Running = False}
            End Get
        End Property

        ''' <summary>Values are applied at once, so there is nothing to wait for.</summary>
        Public Sub WaitOneLoop()
        End Sub

        ''' <summary>No sound plays: both levels are 0.</summary>
        Public Sub GetVUMeterLevels(ByRef left As Single, ByRef right As Single)
            left = 0
            right = 0
        End Sub

        Public Sub StopAllRunningShows()
        End Sub
    End Class

    Partial Public Class TFadeSettings
        Public Property FadeTime As Double
        Public Property DelayTime As Double

        Public Sub New(fadeTime As Double, delayTime As Double)
            Me.FadeTime = fadeTime
            Me.DelayTime = delayTime
        End Sub
    End Class

    ''' <summary>The programmer: the selected sub fixtures and the chase of values set on them.</summary>
    Partial Public Class TProgrammerTools
        Private ReadOnly _project As TBaseProject

        Public Sub New(project As TBaseProject)
            _project = project
        End Sub

        ''' <summary>The scene being edited, and what it came from, until the programmer stores it back.</summary>
        Public Property EditedScene As TScene
        Public Property EditedSceneOwner As Object

        ''' <summary>Loads the scene's channel values into the programmer and enables the programmer's Update.</summary>
        Public Sub EditScene(scene As TScene, owner As Object)
            EditedScene = scene
            EditedSceneOwner = owner
            For Each i As TSceneItem In scene.Items
                If i.Source Is Nothing Then Continue For
                _chase.GetOrAdd(i.Source).ChannelValue = i.ChannelValue.Clone
                DMX_Buffer.WriteSource(i.Source, i.ChannelValue.Center)
            Next
            TEvent.Raise_Change_Enabled_UpdateSceneButton(Me, True)
        End Sub
        Private ReadOnly _chase As New TChase
        Private ReadOnly _selection As New List(Of TSubFixture)

        Public Property HighLightEnabled As Boolean
        Public Property EffectsPaused As Boolean

        ' Changes of the palette folders and buttons. The stand-in has no member that stores,
        ' deletes or moves palette folders or buttons, so nothing raises these.
        Public Event PaletteButtonFoldersChanged(sender As Object)
        Public Event PaletteButtonFolderAdded(sender As Object)
        Public Event PaletteButtonFolderMoved(sender As Object, index As Integer)
        Public Event PaletteButtonAdded(sender As Object)
        Public Event PaletteButtonRemoved(sender As Object)

        Public Function GetProgrammerChase() As TChase
            Return _chase
        End Function

        Public Sub SetPostSelectedFixtures(subFixtures As List(Of TSubFixture))
            _selection.Clear()
            If subFixtures IsNot Nothing Then _selection.AddRange(subFixtures)
            _project.SelectionManager.SetPostSelection(_selection)
        End Sub

        ''' <summary>The sub fixtures of the project's current selection (its post-selection). The
        ''' flags change nothing here: the programmer grid combines modules itself.</summary>
        Public Function GetSelectedSubFixtures(combine As Boolean, useFixture As Boolean) As List(Of TSubFixture)
            Return _project.SelectionManager.PostSelectedSubFixtures.Values.ToList()
        End Function

        ''' <summary>The parameters of the sub fixtures' sources, one entry per parameter type.</summary>
        Public Function GetParameterWithChildFixtures(subFixtures As List(Of TSubFixture)) As List(Of TFixtureParameter)
            Dim res As New List(Of TFixtureParameter)
            If subFixtures Is Nothing Then Return res
            For Each sf As TSubFixture In subFixtures
                For Each s As TSource_DMX In sf.GetSources
                    Dim p As TFixtureParameter = res.Find(Function(x) x.Parameter = s.Parameter)
                    If p Is Nothing Then
                        p = New TFixtureParameter With {.Parameter = s.Parameter}
                        res.Add(p)
                    End If
                    p.Source.Add(s)
                Next
            Next
            Return res
        End Function

        ''' <summary>The value a channel starts from when the programmer takes it: its home value.</summary>
        Public Function GetInitialProgrammerValue(source As TSource_DMX) As Single
            If source Is Nothing Then Return 0
            Return source.Function.HomeValue
        End Function

        ''' <summary>Applies the commands to the programmer chase and writes the levels to the DMX output.</summary>
        Public Sub Programmer_FadeTo(commands As IEnumerable(Of TFadeCommand))
            If commands Is Nothing Then Return
            For Each c As TFadeCommand In commands
                If c Is Nothing OrElse c.Source Is Nothing Then Continue For
                Dim item As TFadeItem = _chase.GetOrAdd(c.Source)
                c.ApplyTo(item.ChannelValue)
                item.CanStore = c.CanStore
                DMX_Buffer.WriteSource(c.Source, item.ChannelValue.Center)
            Next
        End Sub

        Public Sub Programmer_ClearChannel(source As TSource_DMX)
            If source Is Nothing Then Return
            _chase.Items.Remove(source)
            DMX_Buffer.WriteSource(source, source.Function.HomeValue)
        End Sub

        Public Sub Programmer_SetChannelCanStore(source As TSource_DMX, canStore As Boolean)
            If _chase.ContainsChannel(source) Then _chase.Items(source).CanStore = canStore
        End Sub

        ''' <summary>Releases every channel of the programmer; the output falls back to the home values, and the
        ''' programmer's pages are told (they clear their markers).</summary>
        Public Sub ReleaseChannels()
            For Each s As TSource_DMX In _chase.Items.Keys.ToList
                Programmer_ClearChannel(s)
            Next
            TEvent.Raise_AfterClickRelease(Me)
        End Sub

        Public Sub PauseProgrammerEffects(pause As Boolean)
            EffectsPaused = pause
        End Sub

        Public Sub SynchronizeProgrammerEffects()
            _chase.SynchonizeEffect()
        End Sub

        ''' <summary>Takes every channel of the selected sub fixtures into the programmer at its current value.</summary>
        Public Sub FullOpen()
            For Each sf As TSubFixture In _selection
                For Each s As TSource_DMX In sf.GetSources
                    If Not _chase.ContainsChannel(s) Then _chase.GetOrAdd(s).ChannelValue.Center = GetInitialProgrammerValue(s)
                Next
            Next
        End Sub

        ''' <summary>Stores the programmer into the scene being edited, as a new scene is stored (its items keep
        ''' their fade settings), ends the edit and disables Update again. The stand-in edits no palette.</summary>
        Public Sub UpdateSceneOrPalette()
            If EditedScene Is Nothing Then Return
            Dim stored As TScene = CreateScene(Globals.GlobalSettings.setting_Programmer.ClearStoreMarkerAfterCreateScene, Nothing, "")
            If stored IsNot Nothing Then
                For Each i As TSceneItem In stored.Items
                    Dim old As TSceneItem = EditedScene.Items.Find(Function(x) x.Source Is i.Source)
                    If old Is Nothing Then EditedScene.Items.Add(i) Else old.ChannelValue = i.ChannelValue
                Next
            End If
            EditedScene = Nothing
            EditedSceneOwner = Nothing
            TEvent.Raise_Change_Enabled_UpdateSceneButton(Me, False)
        End Sub

        ''' <summary>Loads a palette's values into the programmer.</summary>
        Public Sub EditPalette(palette As TPalette, target As Object)
            If palette Is Nothing Then Return
            Programmer_FadeTo(palette.ToCommands)
        End Sub

        Public Function ExistPaletteInProgrammer(palette As TPalette, target As Object) As Boolean
            If palette Is Nothing OrElse palette.Items.Count = 0 Then Return False
            Return palette.Items.TrueForAll(Function(i) _chase.ContainsChannel(i.Source))
        End Function

        ''' <summary>A new scene from the storable programmer channels of the fixtures (all when Nothing), of one source type when given.</summary>
        Public Function CreateScene(clearMarker As Boolean, fixtures As List(Of TFixture), sourceTypeGuid As String) As TScene
            Return BuildScene(clearMarker, fixtures, Function(s) String.IsNullOrEmpty(sourceTypeGuid) OrElse s.IdentifyTypeGUID = sourceTypeGuid)
        End Function

        Public Function CreateSceneFromParameter(clearMarker As Boolean, fixtures As List(Of TFixture), parameter As Globals.PARAMETER_TYPES, parameterID As Integer) As TScene
            Return BuildScene(clearMarker, fixtures, Function(s) s.Parameter = parameter AndAlso s.SubFixtureID = parameterID)
        End Function

        Private Function BuildScene(clearMarker As Boolean, fixtures As List(Of TFixture), accept As Predicate(Of TSource_DMX)) As TScene
            Dim scene As New TScene
            For Each kv As KeyValuePair(Of TSource_DMX, TFadeItem) In _chase.Items
                Dim s As TSource_DMX = kv.Key
                If Not kv.Value.CanStore OrElse Not accept(s) Then Continue For
                If fixtures IsNot Nothing AndAlso Not fixtures.Contains(s.MyFixture) Then Continue For
                Dim item As New TSceneItem With {.Source = s, .Fixture = s.MyFixture, .IdentifyGUID = s.IdentifyGUID}
                item.ChannelValue = kv.Value.ChannelValue.Clone
                scene.Items.Add(item)
                If clearMarker Then kv.Value.CanStore = False
            Next
            If scene.Items.Count = 0 Then Return Nothing
            Return scene
        End Function
    End Class

    ''' <summary>The DMX output: 512 channel values per line, written by the programmer and read by the DMX screens.</summary>
    Public Module DMX_Buffer
        Public Const Lines As Integer = 64
        Private ReadOnly _out(Lines * 512 - 1) As Byte

        ''' <summary>Set by the hardware manager while a media server is connected.</summary>
        Public Property VServerConnected As Boolean

        ''' <summary>The output byte of a channel, by 0 based absolute channel index.</summary>
        Public Function GetDMXOutput_ByChannel_Buffer4(channel As Integer) As Byte
            If channel < 0 OrElse channel >= _out.Length Then Return 0
            Return _out(channel)
        End Function

        ''' <summary>Writes a channel directly, as the fixture builder's console does.</summary>
        Public Sub Write_DMXFromFixBuilder(frameTime As Double, channel As Integer, value As Byte)
            If channel < 0 OrElse channel >= _out.Length Then Return
            _out(channel) = value
        End Sub

        ''' <summary>The value a source sends now (0..1), 16 bit sources from both of their channels.</summary>
        Public Function GetValueOutput_BySource3D(source As TSource_DMX) As Single
            If source Is Nothing Then Return 0
            Dim hi As Integer = GetDMXOutput_ByChannel_Buffer4(source.GetSlotAddress - 1)
            If source.SlotType = TSource_DMX.SlotTypes.C16bit AndAlso source.Slot2 > 0 Then
                Dim lo As Integer = GetDMXOutput_ByChannel_Buffer4(source.GetSlotAddress - source.Slot1 + source.Slot2 - 1)
                Return (hi * 256 + lo) / 65535.0F
            End If
            Return hi / 255.0F
        End Function

        ''' <summary>Writes a source's value (0..1) into its channel or channel pair.</summary>
        Friend Sub WriteSource(source As TSource_DMX, value As Single)
            value = Math.Max(0.0F, Math.Min(1.0F, value))
            If source.SlotType = TSource_DMX.SlotTypes.C16bit AndAlso source.Slot2 > 0 Then
                Dim v As Integer = CInt(value * 65535)
                Write_DMXFromFixBuilder(0, source.GetSlotAddress - 1, CByte(v \ 256))
                Write_DMXFromFixBuilder(0, source.GetSlotAddress - source.Slot1 + source.Slot2 - 1, CByte(v Mod 256))
            Else
                Write_DMXFromFixBuilder(0, source.GetSlotAddress - 1, CByte(Math.Round(value * 255)))
            End If
        End Sub

        ''' <summary>Sets every channel to 0.</summary>
        Public Sub ResetBuffers(keepProgrammer As Boolean)
            Array.Clear(_out, 0, _out.Length)
        End Sub
    End Module

End Namespace
