Imports V3D
Imports Rentelin.Shared.UndoRedo
Imports WeifenLuo.WinFormsUI.Docking

Partial Public Class frmScreen_SequencerTimeLine
  Inherits DockContent

#Region "Class variables"
  Private icontainer_0 As System.ComponentModel.IContainer
  Dim tsequence_0 As TSequence = Nothing
  Private int_0 As Integer = 0
  Private double_0 As Double = 0
  Private tchaseManager_0 As TChaseManager
  Private tprogrammerTools_0 As TProgrammerTools
  Private tfadeMath_0 As TFadeMath
  Private int_1 As Integer = 0
  Private int_2 As Integer = 0
  Private int_3 As Integer = 0
  Private bool_0 As Boolean = False
#End Region

#Region "Constructor"
  Sub New()
    ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
    InitializeComponent()

    ' Runs after InitializeComponent, so the controls whose texts are translated already exist.
    Translator.TranslateForm(Me)

    ' CType throws InvalidCastException if the session project is not a TBaseProject.
    tchaseManager_0 = CType(Core.Session.Project, TBaseProject).ChaseManager
    tprogrammerTools_0 = Core.Session.Project.ProgrammerTools
    tfadeMath_0 = CType(Core.Session.Project, TBaseProject).FadeMath

    ' The project tools are read above before any handler is added, so a handler that fires early
    ' finds them set.
    AddHandler TEvent.RefreshSequencerForm, AddressOf OnRefreshSequencerForm
    AddHandler TEvent.AfterSelectionChange, AddressOf AfterSelectionChange
    AddHandler Core.Session.V3DEngine.Toolset.AnimationPathTool.OnSplineChanged, AddressOf OnSplineChanged
    AddHandler TEvent.LoadSequenceInSequencerForm, AddressOf LoadSequenceInSequencerForm
    AddHandler UndoManager.AfterDoUndoRedo, AddressOf Undo_AfterDoUndoRedo
    AddHandler TEvent.Sequence_StopOnEnd, AddressOf OnSequence_StopOnEnd
    AddHandler TEvent.ObjectSettingsPropertyChanged, AddressOf EObjectSettingsPropertyChanged
    AddHandler TEvent.Sequence_StateChanged, AddressOf Sequence_StateChanged
    AddHandler TEvent.Sequence_Editor_Press_Play, AddressOf Sequence_Editor_Press_Play
    AddHandler TEvent.Sequence_Editor_Press_Stop, AddressOf Sequence_Editor_Press_Stop
    AddHandler TEvent.Sequence_Editor_Press_JumpFirst, AddressOf Sequence_Editor_Press_JumpFirst
    AddHandler TEvent.Sequence_Editor_ComputeState, AddressOf Sequence_Editor_ComputeState
    ' tsequence_0 is still Nothing here, so this handler must accept Nothing.
    Sequence_StateChanged(tsequence_0)

    BG1.AllowDrawControlBoxes = True
  End Sub

#End Region

  <System.Diagnostics.DebuggerNonUserCode()>
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    ' Finally makes sure the base class is disposed even if disposing the container throws.
    Try
      If disposing AndAlso icontainer_0 IsNot Nothing Then
        icontainer_0.Dispose()
      End If
    Finally
      MyBase.Dispose(disposing)
    End Try
  End Sub

End Class
