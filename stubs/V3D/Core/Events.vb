' Plain stand-in for the engine's event hub (V3D.TEvent): shared events with the handler signatures
' the program uses, and the Raise_* methods that raise them. Nothing is queued or marshalled: a
' Raise_* call raises its event at once on the calling thread.
Imports System.Xml

Namespace V3D
    Partial Public Class TEvent
        Private Sub New()
        End Sub

        ''' <summary>The form whose thread owns the user interface (set by InitUIThread).</summary>
        Public Shared Property UIForm As Form

        Public Shared Sub InitUIThread(ByVal form As Form)
            UIForm = form
        End Sub

        ''' <summary>
        ''' Removes the session's subscribers of every event (the session is closing); the main
        ''' window's, which outlive the session, stay.
        ''' </summary>
        Public Shared Sub Dispose()
            For Each f In GetType(TEvent).GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
                If Not GetType([Delegate]).IsAssignableFrom(f.FieldType) Then Continue For
                Dim handlers = TryCast(f.GetValue(Nothing), [Delegate])
                If handlers Is Nothing Then Continue For
                Dim kept = handlers.GetInvocationList().Where(Function(d) d.Target IsNot Nothing AndAlso d.Target Is EngineCore.MainForm).ToArray()
                f.SetValue(Nothing, [Delegate].Combine(kept))
            Next
        End Sub

        ' Session and project
        Public Shared Event AfterOpenSession(ByVal sender As Object)
        Public Shared Event AfterCloseSession(ByVal sender As Object)
        Public Shared Event AfterLoadProject(ByVal project As TBaseProject)
        Public Shared Event AfterSaveProject(ByVal sender As Object)
        Public Shared Event SaveProjectFromV3D(ByVal sender As Object)
        Public Shared Event OnLoadProjectContent(ByVal sender As Object, ByVal node As XmlNode)
        Public Shared Event OnSaveProjectContent(ByVal sender As Object, ByVal node As XmlNode)
        Public Shared Event MissingModulesDetected(ByVal sender As Object, ByVal Modules As Global.Globals.Modules)
        Public Shared Event AfterUserChange(ByVal sender As Object)
        Public Shared Event AfterAssetLibraryWasChanged(ByVal sender As Object)
        Public Shared Event AssetBuilderFixtureChanged(ByVal sender As Object)

        ' Objects, selection, editor
        Public Shared Event AfterAddObject(ByVal Parent As Object, ByVal objects As List(Of Global.V3D.Objects.TDepenceObject))
        Public Shared Event AfterChangeObjectList(ByVal sender As Object)
        Public Shared Event AfterSelectionChange(ByVal sender As Object)
        Public Shared Event AfterPostSelectionChanged(ByVal sender As Object)
        Public Shared Event AfterSelectionGroupListChanged(ByVal sender As Object)
        Public Shared Event AfterClickRelease(ByVal control As Object)
        Public Shared Event DoPatchWasChanged(ByVal sender As Object)
        Public Shared Event EditorSelectionMatrixWasChanged(ByVal sender As Object)
        Public Shared Event EditorUpdateSelectionCenter(ByVal sender As Object)
        Public Shared Event EditorWorldSpaceWasChanged(ByVal sender As Object, ByVal worldSpace As Boolean)
        Public Shared Event ArrangeOnSplineEditorRequest(ByVal Objects As List(Of Global.V3D.Objects.TNullObject), ByVal Spline As Global.V3D.Objects.TSpline3D)
        Public Shared Event RefreshLayerWindow(ByVal sender As Object)

        ' Windows, tools, settings
        Public Shared Event AfterChangeLayout(ByVal sender As Object, ByVal e As EventArgs)
        Public Shared Event WindowVisibleChange(ByVal sender As Object, ByVal window As Form)
        Public Shared Event ToolWasChanged(ByVal sender As Object, ByVal e As TToolType)
        Public Shared Event ShowToolSetting(ByVal sender As Object, ByVal control As Object)
        Public Shared Event ResetToDefaultTool(ByVal sender As Object, ByVal e As EventArgs)
        Public Shared Event UpdateControls(ByVal sender As Object)
        Public Shared Event DisplayExternalObjectInSettings(ByVal sender As Object, ByVal settings_objects As Object(), ByVal bAutoShow As Boolean)
        Public Shared Event ObjectSettingsPropertyChanged(ByVal sender As Object, ByVal e As EventArgs)
        Public Shared Event OnViewLiveModeChange(ByVal sender As Object, ByVal renderview As TRenderView)
        Public Shared Event HardwareManager_ShowPlayerChanged(ByVal sender As Object)
        Public Shared Event Application_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        Public Shared Event Application_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs)
        Public Shared Event Application_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)

        ' Programmer
        Public Shared Event PanoramaChanged(ByVal sender As Object)
        Public Shared Event ProgrammerGrid_SelectedSourcesChanged(ByVal SelectedSources As List(Of TSource_DMX))
        Public Shared Event RefreshProgrammerPage(ByVal sender As Object)
        Public Shared Event UpdateProgrammerPages(ByVal sender As Object, ByVal e As EventArgs)
        Public Shared Event UpdateProgrammerValues(ByVal sender As Object)
        Public Shared Event ProgrammerValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        Public Shared Event Change_Enabled_UpdateSceneButton(ByVal sender As Object, ByVal e As Boolean)
        Public Shared Event SetProgrammerParameterFilter(ByVal Prog_ParaType As Global.Globals.PARAMETER_TYPES, ByVal ChannelType As Integer)
        Public Shared Event ResetProgrammerParameterFilter()

        ' Devices. The stand-in has no MIDI input, so nothing raises this.
        Public Shared Event MidiMessageReceived(ByVal sender As Object, ByVal Status As Byte, ByVal Data1 As Byte, ByVal Data2 As Byte)

        ' Sequencer
        Public Shared Event RefreshSequencerForm(ByVal sender As Object)
        Public Shared Event LoadSequenceInSequencerForm(ByVal sender As Object)
        Public Shared Event Sequence_StateChanged(ByVal sender As Object)
        Public Shared Event Sequence_StopOnEnd(ByVal sender As Object)
        Public Shared Event Sequence_Editor_Press_Play(ByVal sender As Object)
        Public Shared Event Sequence_Editor_Press_Stop(ByVal sender As Object)
        Public Shared Event Sequence_Editor_Press_JumpFirst(ByVal sender As Object)
        Public Shared Event Sequence_Editor_ComputeState(ByVal sender As Object)
        Public Shared Event Sequencer_InvalidateView(ByVal sender As Object)
        Public Shared Event Timeline_ChangePosition(ByVal sender As Object)

        Public Shared Sub Raise_AfterOpenSession(ByVal sender As Object)
            RaiseEvent AfterOpenSession(sender)
        End Sub
        Public Shared Sub Raise_AfterCloseSession(ByVal sender As Object)
            RaiseEvent AfterCloseSession(sender)
        End Sub
        Public Shared Sub Raise_AfterLoadProject(ByVal project As TBaseProject)
            RaiseEvent AfterLoadProject(project)
        End Sub
        Public Shared Sub Raise_AfterSaveProject(ByVal sender As Object)
            RaiseEvent AfterSaveProject(sender)
        End Sub
        Public Shared Sub Raise_SaveProjectFromV3D(ByVal sender As Object)
            RaiseEvent SaveProjectFromV3D(sender)
        End Sub
        Public Shared Sub Raise_OnLoadProjectContent(ByVal sender As Object, ByVal node As XmlNode)
            RaiseEvent OnLoadProjectContent(sender, node)
        End Sub
        Public Shared Sub Raise_OnSaveProjectContent(ByVal sender As Object, ByVal node As XmlNode)
            RaiseEvent OnSaveProjectContent(sender, node)
        End Sub
        Public Shared Sub Raise_MissingModulesDetected(ByVal sender As Object, ByVal Modules As Global.Globals.Modules)
            RaiseEvent MissingModulesDetected(sender, Modules)
        End Sub
        Public Shared Sub Raise_AfterUserChange(ByVal sender As Object)
            RaiseEvent AfterUserChange(sender)
        End Sub
        Public Shared Sub Raise_AfterAssetLibraryWasChanged(ByVal sender As Object)
            RaiseEvent AfterAssetLibraryWasChanged(sender)
        End Sub
        Public Shared Sub Raise_AssetBuilderFixtureChanged(ByVal sender As Object)
            RaiseEvent AssetBuilderFixtureChanged(sender)
        End Sub
        Public Shared Sub Raise_AfterAddObject(ByVal parent As Object, ByVal objects As List(Of Global.V3D.Objects.TDepenceObject))
            RaiseEvent AfterAddObject(parent, objects)
        End Sub
        Public Shared Sub Raise_AfterChangeObjectList(ByVal sender As Object)
            RaiseEvent AfterChangeObjectList(sender)
        End Sub
        Public Shared Sub Raise_AfterSelectionChange(ByVal sender As Object)
            RaiseEvent AfterSelectionChange(sender)
        End Sub
        Public Shared Sub Raise_AfterPostSelectionChanged(ByVal sender As Object)
            RaiseEvent AfterPostSelectionChanged(sender)
        End Sub
        Public Shared Sub Raise_AfterSelectionGroupListChanged(ByVal sender As Object)
            RaiseEvent AfterSelectionGroupListChanged(sender)
        End Sub
        Public Shared Sub Raise_AfterClickRelease(ByVal control As Object)
            RaiseEvent AfterClickRelease(control)
        End Sub
        ''' <summary>The channel map is built again on its next use (an undo may have brought fixtures back or taken them away).</summary>
        Public Shared Sub Raise_DoPatchWasChanged(ByVal sender As Object)
            Global.V3D.Objects.TFixture.PatchVersion += 1
            RaiseEvent DoPatchWasChanged(sender)
        End Sub
        Public Shared Sub Raise_EditorSelectionMatrixWasChanged(ByVal sender As Object)
            RaiseEvent EditorSelectionMatrixWasChanged(sender)
        End Sub
        Public Shared Sub Raise_EditorUpdateSelectionCenter(ByVal sender As Object)
            RaiseEvent EditorUpdateSelectionCenter(sender)
        End Sub
        Public Shared Sub Raise_EditorWorldSpaceWasChanged(ByVal sender As Object, ByVal worldSpace As Boolean)
            RaiseEvent EditorWorldSpaceWasChanged(sender, worldSpace)
        End Sub
        Public Shared Sub Raise_ArrangeOnSplineEditorRequest(ByVal objects As List(Of Global.V3D.Objects.TNullObject), ByVal spline As Global.V3D.Objects.TSpline3D)
            RaiseEvent ArrangeOnSplineEditorRequest(objects, spline)
        End Sub
        Public Shared Sub Raise_RefreshLayerWindow(ByVal sender As Object)
            RaiseEvent RefreshLayerWindow(sender)
        End Sub
        Public Shared Sub Raise_AfterChangeLayout(ByVal sender As Object)
            RaiseEvent AfterChangeLayout(sender, EventArgs.Empty)
        End Sub
        Public Shared Sub Raise_WindowVisibleChange(ByVal sender As Object, ByVal window As Form)
            RaiseEvent WindowVisibleChange(sender, window)
        End Sub
        Public Shared Sub Raise_ToolWasChanged(ByVal sender As Object, ByVal toolType As TToolType)
            RaiseEvent ToolWasChanged(sender, toolType)
        End Sub
        Public Shared Sub Raise_ShowToolSetting(ByVal sender As Object, ByVal control As Object)
            RaiseEvent ShowToolSetting(sender, control)
        End Sub
        Public Shared Sub Raise_ResetToDefaultTool(ByVal sender As Object)
            RaiseEvent ResetToDefaultTool(sender, EventArgs.Empty)
        End Sub
        Public Shared Sub Raise_UpdateControls(ByVal sender As Object)
            RaiseEvent UpdateControls(sender)
        End Sub
        ''' <summary>objects is an Object() or a single object, which is then shown alone.</summary>
        Public Shared Sub Raise_DisplayExternalObjectInSettings(ByVal sender As Object, ByVal objects As Object, ByVal bAutoShow As Boolean)
            Dim list As Object()
            If objects Is Nothing Then
                list = New Object() {}
            ElseIf TypeOf objects Is Object() Then
                list = DirectCast(objects, Object())
            Else
                list = New Object() {objects}
            End If
            RaiseEvent DisplayExternalObjectInSettings(sender, list, bAutoShow)
        End Sub
        Public Shared Sub Raise_ObjectSettingsPropertyChanged(ByVal sender As Object)
            RaiseEvent ObjectSettingsPropertyChanged(sender, EventArgs.Empty)
        End Sub
        Public Shared Sub Raise_OnViewLiveModeChange(ByVal sender As Object, ByVal renderview As TRenderView)
            RaiseEvent OnViewLiveModeChange(sender, renderview)
        End Sub
        Public Shared Sub Raise_HardwareManager_ShowPlayerChanged(ByVal sender As Object)
            RaiseEvent HardwareManager_ShowPlayerChanged(sender)
        End Sub
        Public Shared Sub Raise_Application_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            RaiseEvent Application_KeyDown(sender, e)
        End Sub
        Public Shared Sub Raise_Application_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs)
            RaiseEvent Application_KeyUp(sender, e)
        End Sub
        Public Shared Sub Raise_Application_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
            RaiseEvent Application_KeyPress(sender, e)
        End Sub
        Public Shared Sub Raise_PanoramaChanged(ByVal sender As Object)
            RaiseEvent PanoramaChanged(sender)
        End Sub
        Public Shared Sub Raise_ProgrammerGrid_SelectedSourcesChanged(ByVal SelectedSources As List(Of TSource_DMX))
            RaiseEvent ProgrammerGrid_SelectedSourcesChanged(SelectedSources)
        End Sub
        Public Shared Sub Raise_RefreshProgrammerPage(ByVal sender As Object)
            RaiseEvent RefreshProgrammerPage(sender)
        End Sub
        Public Shared Sub Raise_UpdateProgrammerPages(ByVal sender As Object)
            RaiseEvent UpdateProgrammerPages(sender, EventArgs.Empty)
        End Sub
        Public Shared Sub Raise_UpdateProgrammerValues(ByVal sender As Object)
            RaiseEvent UpdateProgrammerValues(sender)
            ' The programmer's pages (grid and effect tools) listen for the new values under this name.
            RaiseEvent UpdateProgrammerPages(sender, EventArgs.Empty)
        End Sub
        Public Shared Sub Raise_ProgrammerValueChanged(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent ProgrammerValueChanged(sender, e)
        End Sub
        Public Shared Sub Raise_Change_Enabled_UpdateSceneButton(ByVal sender As Object, ByVal enabled As Boolean)
            RaiseEvent Change_Enabled_UpdateSceneButton(sender, enabled)
        End Sub
        Public Shared Sub Raise_SetProgrammerParameterFilter(ByVal Prog_ParaType As Global.Globals.PARAMETER_TYPES, ByVal ChannelType As Integer)
            RaiseEvent SetProgrammerParameterFilter(Prog_ParaType, ChannelType)
        End Sub
        Public Shared Sub Raise_ResetProgrammerParameterFilter()
            RaiseEvent ResetProgrammerParameterFilter()
        End Sub
        Public Shared Sub Raise_RefreshSequencerForm(ByVal sender As Object)
            RaiseEvent RefreshSequencerForm(sender)
        End Sub
        Public Shared Sub Raise_LoadSequenceInSequencerForm(ByVal sequence As Object)
            RaiseEvent LoadSequenceInSequencerForm(sequence)
        End Sub
        Public Shared Sub Raise_Sequence_StateChanged(ByVal sequence As Object)
            RaiseEvent Sequence_StateChanged(sequence)
        End Sub
        Public Shared Sub Raise_Sequence_StopOnEnd(ByVal sequence As Object)
            RaiseEvent Sequence_StopOnEnd(sequence)
        End Sub
        Public Shared Sub Raise_Sequence_Editor_Press_Play(ByVal sender As Object)
            RaiseEvent Sequence_Editor_Press_Play(sender)
        End Sub
        Public Shared Sub Raise_Sequence_Editor_Press_Stop(ByVal sender As Object)
            RaiseEvent Sequence_Editor_Press_Stop(sender)
        End Sub
        Public Shared Sub Raise_Sequence_Editor_Press_JumpFirst(ByVal sender As Object)
            RaiseEvent Sequence_Editor_Press_JumpFirst(sender)
        End Sub
        Public Shared Sub Raise_Sequence_Editor_ComputeState(ByVal sender As Object)
            RaiseEvent Sequence_Editor_ComputeState(sender)
        End Sub
        Public Shared Sub Raise_Sequencer_InvalidateView(ByVal sender As Object)
            RaiseEvent Sequencer_InvalidateView(sender)
        End Sub
        Public Shared Sub Raise_Timeline_ChangePosition(ByVal sender As Object)
            RaiseEvent Timeline_ChangePosition(sender)
        End Sub
    End Class
End Namespace
