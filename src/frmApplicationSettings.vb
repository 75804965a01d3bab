' The program's own dialog, missing from the sources: a working replacement.

''' <summary>
''' Edits the global settings (general, 3D engine, programmer, sequencer), each group in a
''' property grid. The grids change the settings in place: OK stores them, Cancel reads the
''' stored ones back.
''' </summary>
Public Class frmApplicationSettings

    Public Sub New()
        InitializeComponent()
        V3D.Translator.TranslateForm(Me)

        PropertyGrid1.SelectedObject = Globals.GlobalSettings.setting_Globals
        PropertyGrid2.SelectedObject = Globals.GlobalSettings.setting_3DEngine
        PropertyGrid3.SelectedObject = Globals.GlobalSettings.setting_Programmer
        PropertyGrid4.SelectedObject = Globals.GlobalSettings.setting_Sequencer
    End Sub

    ' The form is shown both modally and modeless, so the buttons close it themselves.
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Globals.GlobalSettings.Save()
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Globals.GlobalSettings.Load()
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

End Class
