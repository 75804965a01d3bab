' The program's own dialog, missing from the sources: a working replacement.
Imports System.IO

''' <summary>
''' Saves a picture of the focused 3D view to an image file the user names.
''' </summary>
Public Class dlgScreenshot

    Public Sub New()
        InitializeComponent()
        V3D.Translator.TranslateForm(Me)
    End Sub

    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
        Dim dlg As New SaveFileDialog
        dlg.Filter = "PNG Image|*.png"
        dlg.FileName = txtFile.Text
        If dlg.ShowDialog(Me) = DialogResult.OK Then txtFile.Text = dlg.FileName
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        If txtFile.Text.Trim = "" Then btnBrowse.PerformClick()
        If txtFile.Text.Trim = "" Then Exit Sub
        If Core.Session Is Nothing OrElse Core.Session.V3DEngine Is Nothing OrElse Core.Session.V3DEngine.FocusedView Is Nothing Then
            MsgBox("There is no 3D view to take a picture of.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Try
            Core.Session.V3DEngine.FocusedView.SaveRectangularThumbnailScreenshot(New FileInfo(txtFile.Text.Trim))
        Catch ex As Exception
            MsgBox("The screenshot can't be saved: " & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ' Shown modeless, so Close closes it itself.
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Close()
    End Sub

End Class
