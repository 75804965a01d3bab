''' <summary>
''' The macro editor: hosts the script editor (frmScriptEditor), where a macro is written, run,
''' imported and exported.
''' </summary>
Public Class frmScreen_MacroEditor

    Private ReadOnly ScriptEditor As New frmScriptEditor

    Public Sub New()
        InitializeComponent()
        V3D.Translator.TranslateForm(Me)

        ' Shown borderless inside this window instead of as a window of its own.
        ScriptEditor.TopLevel = False
        ScriptEditor.FormBorderStyle = FormBorderStyle.None
        ScriptEditor.Dock = DockStyle.Fill
        pnlEditor.Controls.Add(ScriptEditor)
        ScriptEditor.Show()
    End Sub

    Private Sub frmScreen_MacroEditor_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        Core.Raise_WindowVisibleChange(Me)
    End Sub

End Class
