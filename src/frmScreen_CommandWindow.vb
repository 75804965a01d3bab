''' <summary>
''' The command window: a command line whose text runs through the engine's command interpreter,
''' the same one the script editor's Start button uses, above a log of what was entered.
''' </summary>
Public Class frmScreen_CommandWindow

    Public Sub New()
        InitializeComponent()
        V3D.Translator.TranslateForm(Me)
    End Sub

    Private Sub frmScreen_CommandWindow_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        Core.Raise_WindowVisibleChange(Me)
    End Sub

    Private Sub txtCommand_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCommand.KeyDown
        If e.KeyCode <> Keys.Enter Then Return
        e.SuppressKeyPress = True
        RunCommand(txtCommand.Text.Trim)
        txtCommand.Clear()
    End Sub

    ''' <summary>
    ''' As with a script, the programmer views are told afterwards so they show the result. An
    ''' error of the command is written to the log instead of stopping the window.
    ''' </summary>
    Private Sub RunCommand(ByVal Line As String)
        If Line = String.Empty Then Return
        txtLog.AppendText("> " & Line & Environment.NewLine)
        Try
            Command.Execute(Line)
            V3D.TEvent.Raise_ProgrammerValueChanged(Me, New EventArgs())
            V3D.TEvent.Raise_RefreshProgrammerPage(Me)
        Catch ex As Exception
            txtLog.AppendText(ex.Message & Environment.NewLine)
        End Try
    End Sub

End Class
