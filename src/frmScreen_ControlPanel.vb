''' <summary>
''' The show control panel: transport buttons for the sequence open in the sequencer. Each button
''' raises the engine event the sequencer window listens to, so the panel works from any layout.
''' </summary>
Public Class frmScreen_ControlPanel

    Public Sub New()
        InitializeComponent()
        ' Must follow InitializeComponent, or the designer's English captions overwrite the
        ' translation.
        V3D.Translator.TranslateForm(Me)
    End Sub

    Private Sub frmScreen_ControlPanel_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        Core.Raise_WindowVisibleChange(Me)
    End Sub

    Private Sub btnJumpFirst_Click(sender As Object, e As EventArgs) Handles btnJumpFirst.Click
        V3D.TEvent.Raise_Sequence_Editor_Press_JumpFirst(Me)
    End Sub

    Private Sub btnPlay_Click(sender As Object, e As EventArgs) Handles btnPlay.Click
        V3D.TEvent.Raise_Sequence_Editor_Press_Play(Me)
    End Sub

    Private Sub btnStop_Click(sender As Object, e As EventArgs) Handles btnStop.Click
        V3D.TEvent.Raise_Sequence_Editor_Press_Stop(Me)
    End Sub

    Private Sub btnComputeState_Click(sender As Object, e As EventArgs) Handles btnComputeState.Click
        V3D.TEvent.Raise_Sequence_Editor_ComputeState(Me)
    End Sub

End Class
