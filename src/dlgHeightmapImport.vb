''' <summary>
''' Confirms or cancels a modal dialog: Button1 sets DialogResult to OK and Button2 sets Cancel,
''' which closes the dialog.
''' </summary>
Public Class dlgHeightmapImport

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
